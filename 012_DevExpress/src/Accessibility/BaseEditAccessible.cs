/*
 * Accessibility objects for editors. BaseEditAccessible maps a repository item and its owner edit
 * to a role, a state and a text value. TextEditAccessible adds the text role, password protection,
 * name lookup and a child list. MemoEditAccessible adds two scroll bars to that list, and
 * ErrorSystemAlertAccessible reports validation error text as an alert. Children are rebuilt by
 * OnChildrenCountChanged: the subclass core step runs first, then the error icon and error alert
 * are appended. Most members check for a missing owner edit and return null or the base value.
 */
namespace DevExpress.Accessibility {
    using System;
    using System.Drawing;
    using System.Windows.Forms;
    using DevExpress.Accessibility.Internal;
    using DevExpress.XtraEditors;
    using DevExpress.XtraEditors.Controls;
    using DevExpress.XtraEditors.Repository;
    using DevExpress.XtraEditors.ViewInfo;

    #region BaseEditAccessible
    public class BaseEditAccessible : BaseAccessible {
        /// <summary>
        /// Source of every edit-dependent answer; the edit itself is reached only through
        /// Item.OwnerEdit.
        /// </summary>
        RepositoryItem item;

        public BaseEditAccessible(RepositoryItem item) {
            this.item = item;
            CustomInfo = new AccessibleEditUserInfoHelper(item);
        }

        protected RepositoryItem Item {
            get { return item; }
        }

        protected BaseEdit Edit {
            // Null when there is no item or the item has no owner edit, so each caller below
            // checks it.
            get { return Item?.OwnerEdit; }
        }

        public override Control GetOwnerControl() {
            if(Item?.OwnerEdit != null) {
                return Item.OwnerEdit;
            }
            return null;
        }

        protected override AccessibleRole GetRole() {
            return AccessibleRole.Pane;
        }

        public override string Value {
            get {
                // Without an edit the value is null, and the setter below does nothing.
                if(Edit == null) return null;
                return Edit.Text;
            }
            set {
                if(Edit != null) {
                    Edit.Text = value;
                }
            }
        }

        protected override AccessibleStates GetState() {
            // Item flags are added even when no edit exists; Focused needs a live edit. For
            // example, a read-only, focusable item whose edit lacks focus gives base | ReadOnly |
            // Focusable.
            AccessibleStates state = base.GetState();
            if(Item == null)
                return state;
            if(Item.ReadOnly) {
                state |= AccessibleStates.ReadOnly;
            }
            if(Item.AllowFocused) {
                state |= AccessibleStates.Focusable;
            }

            if(Edit == null)
                return state;

            if(Edit.EditorContainsFocus) {
                state |= AccessibleStates.Focused;
            }
            return state;
        }

        public override bool RaiseQueryAccessibilityHelp(QueryAccessibilityHelpEventArgs e) {
            // Requires a non-null item.
            return Item.RaiseQueryAccessibilityHelp(e);
        }
    }
    #endregion BaseEditAccessible
    #region MemoEditAccessible
    public class MemoEditAccessible : TextEditAccessible {
        public MemoEditAccessible(RepositoryItem item)
            : base(item) { }

        protected override ChildrenInfo GetChildrenInfo() {
            ChildrenInfo info = base.GetChildrenInfo();
            // Declares the two scroll children only for a MemoEdit owner, which matches what
            // OnChildrenCountChangedCore adds.
            if(Item.OwnerEdit is MemoEdit) {
                info[ChildType.HScroll] = 1;
                info[ChildType.VScroll] = 1;
            }
            return info;
        }

        /// <summary>
        /// Adds the scroll bars only when the owner is a MemoEdit, as reported by GetChildrenInfo.
        /// </summary>
        protected override void OnChildrenCountChangedCore() {
            // The base step clears the list and adds the mask-box text first. The final order is
            // text (if any), HScroll, VScroll, error icon, error alert.
            base.OnChildrenCountChangedCore();
            MemoEdit edit = Item.OwnerEdit as MemoEdit;
            if(edit == null)
                return;
            Children.Add(new ScrollBarAccessible(edit.scrollHelper.HScroll));
            Children.Add(new ScrollBarAccessible(edit.scrollHelper.VScroll));
        }
    }
    #endregion MemoEditAccessible
    #region TextEditAccessible
    public class TextEditAccessible : BaseEditAccessible {
        /// <summary>
        /// Created lazily by the Text property and then reused.
        /// </summary>
        TextAccessible text;

        public TextEditAccessible(RepositoryItem item) : base(item) {
            CreateCollection();
        }

        protected bool ShowErrorIcon {
            get { return Edit != null && Edit.ViewInfo.ShowErrorIcon; }
        }

        /// <summary>
        /// True only for a TextEdit that is not in advanced mode.
        /// </summary>
        protected bool HasMaskBox {
            get { return TextEdit != null && !TextEdit.AdvancedMode; }
        }

        protected TextEdit TextEdit {
            get { return Edit as TextEdit; }
        }
        protected override ChildrenInfo GetChildrenInfo() {
            ChildrenInfo info = new ChildrenInfo();
            // Two slots are always reserved for the error icon and the error alert that
            // OnChildrenCountChanged appends.
            info[ChildType.Other] = 2;
            if(HasMaskBox)
                info[ChildType.InnerControl] = 1;
            return info;
        }
        protected virtual void OnChildrenCountChangedCore() {
            // Clearing first keeps repeated rebuilds from duplicating children.
            Children.Clear();
            if(HasMaskBox)
                AddChild(Text);
        }
        /// <summary>
        /// Sealed, so subclasses change children only through the core method; the two error
        /// children always come last.
        /// </summary>
        protected sealed override void OnChildrenCountChanged() {
            OnChildrenCountChangedCore();
            AddChild(new ErrorIconAccessible(this, Item));
            AddChild(new ErrorSystemAlertAccessible(this, Item));
        }

        public TextAccessible Text {
            get {
                if (text == null) {
                    text = CreateTextAccessible();
                    // The parent is set once, when the object is created, so the cached instance
                    // keeps this owner.
                    text.ParentCore = this;
                }
                return text;
            }
        }

        /// <summary>
        /// Override point for the text child; Text calls it at most once per instance.
        /// </summary>
        protected virtual TextAccessible CreateTextAccessible() {
            return new TextAccessible(Item);
        }

        /// <summary>
        /// Hides the base Item with a typed view; it is null when the item is not a
        /// RepositoryItemTextEdit.
        /// </summary>
        protected RepositoryItemTextEdit Item {
            get { return base.Item as RepositoryItemTextEdit; }
        }

        protected override AccessibleRole GetRole() {
            return AccessibleRole.Text;
        }

        protected override AccessibleStates GetState() {
            AccessibleStates res = base.GetState();
            if(Item != null && Item.IsPasswordBox) {
                res |= AccessibleStates.Protected;
            }
            return res;
        }

        protected override string GetName() {
            // Name precedence: a parent provider's name, then the password branch, then the
            // advanced-mode label, then the base name.
            IChildAccessibleInfoProvider childAccessibleInfo = TextEdit?.Parent as IChildAccessibleInfoProvider;
            if(childAccessibleInfo != null) {
                string name = childAccessibleInfo.GetAccessibleName(TextEdit);
                if(name != null)
                    return name;
            }

            // With the setting on, a password box never takes its name from text. If both
            // accessible names are empty, the fixed "PasswordTextEdit" is used.
            if(Item != null && Item.IsPasswordBox && WindowsFormsSettings.GetUseTextForAccessibility()) {
                if(!String.IsNullOrEmpty(Item.AccessibleName))
                    return Item.AccessibleName;

                if(Edit != null && !String.IsNullOrEmpty(Edit.AccessibleName))
                    return Edit.AccessibleName;

                return "PasswordTextEdit";
            }

            var textEdit = TextEdit;
            if(textEdit != null && textEdit.AdvancedMode && !string.IsNullOrEmpty(Item.AdvancedModeOptions.Label))
                return Item.AdvancedModeOptions.Label;

            return base.GetName();
        }

        public override string Value {
            get {
                // A password box never exposes its text as the value.
                if(Item.IsPasswordBox)
                    return null;

                IChildAccessibleInfoProvider childAccessibleInfo = TextEdit?.Parent as IChildAccessibleInfoProvider;
                // A parent provider may replace the value; it receives the base value as input.
                return childAccessibleInfo != null ? childAccessibleInfo.GetAccessibleValue(TextEdit, base.Value) : base.Value;
            }
            set {
                base.Value = value;
            }
        }
    }
    public class ErrorSystemAlertAccessible : BaseAccessible {
        public const int ErrorObjectID = 9876;
        public ErrorSystemAlertAccessible(TextEditAccessible owner, RepositoryItem item) {
            Item = item;
            Owner = owner;
            // Every alert instance shares this fixed object id.
            ObjectId = ErrorObjectID;
        }
        TextEditAccessible Owner { get; set; }
        public RepositoryItem Item { get; private set; }
        protected BaseEdit Edit {
            get { return Item?.OwnerEdit; }
        }
        public override Control GetOwnerControl() {
            return Edit;
        }
        protected BaseEditViewInfo ViewInfo {
            get {
                if(Edit != null)
                    return Edit.ViewInfo;
                return null;
            }
        }
        protected override AccessibleRole GetRole() {
            return AccessibleRole.Alert;
        }
        protected override AccessibleStates GetState() {
            return AccessibleStates.None;
        }
        protected override string GetName() {
            // The owner's name and the error text are joined with a space, so "Email" and
            // "Invalid" give "Email Invalid". Without error text, only the owner's name is
            // returned.
            string errorDescription = ViewInfo == null ? string.Empty : ViewInfo.ErrorIconText;
            if(!string.IsNullOrEmpty(errorDescription))
                return Owner.AccessibleName + " " + errorDescription;
            return Owner == null ? null : Owner.AccessibleName;
        }
        public override Rectangle ClientBounds {
            get {
                // The alert has no on-screen area.
                return Rectangle.Empty;
            }
        }
    }
    #endregion TextEditAccessible
}
