/*
 * Accessibility for message boxes and dialogs. MessageBoxAccessible reports a dialog named from
 * the message caption, or else its text. Its children are the base ones, then a static-text label,
 * then an icon when the message image resolves. MessageDialogAccessible adds a content placeholder
 * before the base children. Both take their parent from the form when it supplies one. The nested
 * child objects hold the form and drop that reference on Dispose.
 */
namespace DevExpress.Accessibility {
    using System.Drawing;
    using System.Windows.Forms;
    using DevExpress.LookAndFeel;
    using DevExpress.Skins;
    using DevExpress.Utils.Drawing;
    using DevExpress.XtraEditors;

    public class MessageBoxAccessible : ContainerBaseAccessible {
        /// <summary>
        /// Reported as the window class so the box is identified like the standard Win32 dialog
        /// class.
        /// </summary>
        const string MessageBoxWindowClass = "#32770";

        public MessageBoxAccessible(XtraMessageBoxForm form)
            : base(form) { }

        public new XtraMessageBoxForm Control {
            get { return base.Control as XtraMessageBoxForm; }
        }

        protected override ChildrenInfo GetChildrenInfo() {
            ChildrenInfo childInfo = base.GetChildrenInfo();

            if(Control != null) {
                // This image lookup repeats in OnChildrenCountChanged with the same arguments; the
                // two must agree, or the declared and actual child counts differ.
                Image icon = Control.Message.ImageOptions.GetImage(Control.LookAndFeel.ActiveLookAndFeel, ObjectState.Normal);

                if(icon != null) {
                    childInfo["Icon"] = 1;
                }

                // One slot for the message label added in OnChildrenCountChanged.
                childInfo[ChildType.InnerControl] = 1;
            }

            return childInfo;
        }

        public override AccessibleObject Parent {
            get {
                // Falls back to the base parent when there is no form or the form returns null.
                return Control?.GetParentAccessible() ?? base.Parent;
            }
        }

        protected override AccessibleRole GetRole() {
            return AccessibleRole.Dialog;
        }

        protected override string GetName() {
            // Only a null caption falls through to the text; an empty caption is returned as "".
            return Control?.Message?.Caption ?? Control?.Message?.Text;
        }

        protected override void OnChildrenCountChanged() {
            // Base children come first, then the label, then the optional icon.
            base.OnChildrenCountChanged();

            if(Control != null) {
                AddChild(new MessageLabelAccessible(Control));

                Image icon = Control.Message.ImageOptions.GetImage(Control.LookAndFeel.ActiveLookAndFeel, ObjectState.Normal);

                if(icon != null) {
                    AddChild(new MessageIconAccessible(Control));
                }
            }
        }

        protected override string GetClassName() {
            return MessageBoxWindowClass;
        }

        public class MessageLabelAccessible : BaseAccessible {
            XtraMessageBoxForm form;

            public MessageLabelAccessible(XtraMessageBoxForm form) {
                this.form = form;
            }

            public override Rectangle ClientBounds {
                get {
                    // Returns an empty rectangle once Dispose has cleared the form.
                    return form?.MessageRectangle ?? Rectangle.Empty;
                }
            }

            protected override AccessibleRole GetRole() {
                return AccessibleRole.StaticText;
            }

            protected override string GetName() {
                return form?.Message?.Text;
            }

            protected override string GetAutomationId() {
                return "65535";
            }

            protected override string GetClassName() {
                return "Static";
            }

            protected override AccessibleStates GetState() {
                // Static text is also reported as focusable and read-only.
                AccessibleStates result = base.GetState();
                result |= AccessibleStates.Focusable;
                result |= AccessibleStates.ReadOnly;

                return result;
            }

            public override void Dispose() {
                // Releases the form so a disposed child no longer holds it.
                this.form = null;
                base.Dispose();
            }
        }

        protected class MessageIconAccessible : BaseAccessible {
            XtraMessageBoxForm form;

            public MessageIconAccessible(XtraMessageBoxForm form) {
                this.form = form;
            }

            public override Rectangle ClientBounds {
                get {
                    return form?.IconRectangle ?? Rectangle.Empty;
                }
            }

            protected override AccessibleRole GetRole() {
                return AccessibleRole.Graphic;
            }

            public override void Dispose() {
                this.form = null;
                base.Dispose();
            }
        }
    }

    public class MessageDialogAccessible : ContainerBaseAccessible {
        public MessageDialogAccessible(XtraDialogForm form)
            : base(form) { }

        public new XtraDialogForm Control {
            get { return base.Control as XtraDialogForm; }
        }

        public override AccessibleObject Parent {
            get {
                return Control?.GetParentAccessible() ?? base.Parent;
            }
        }

        protected override AccessibleRole GetRole() {
            return AccessibleRole.Dialog;
        }

        protected override string GetName() {
            // Returns an empty string rather than null when there is no caption.
            return Control?.Message?.Caption ?? string.Empty;
        }

        protected override void OnChildrenCountChanged() {
            // The content child goes before the base children, the reverse of the order used by
            // MessageBoxAccessible.
            if(Control?.Message?.Content != null) {
                AddChild(new MessageContentAccessible(Control));
            }

            base.OnChildrenCountChanged();
        }

        protected class MessageContentAccessible : BaseAccessible {
            XtraDialogForm form;

            public MessageContentAccessible(XtraDialogForm form) {
                this.form = form;
            }

            public override Rectangle ClientBounds {
                get {
                    return form?.ContentRectangle ?? Rectangle.Empty;
                }
            }

            protected override AccessibleRole GetRole() {
                // A placeholder for custom content, with whitespace role and an empty name.
                return AccessibleRole.WhiteSpace;
            }

            protected override string GetName() {
                return string.Empty;
            }

            public override void Dispose() {
                this.form = null;
                base.Dispose();
            }
        }
    }
}
