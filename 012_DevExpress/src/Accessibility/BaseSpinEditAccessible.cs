/*
 * Builds the accessibility tree for spin-type editors. When the button-edit base adds the editor's
 * buttons, the button whose index matches the repository item's spin button index becomes one
 * spin-box node, and every other button keeps the base handling. The spin-box node reports two
 * children and adds an up node and a down node when its children are filled. Those two nodes read
 * their button and drawing info from the spin box's current SpinButtonObjectInfoArgs on each
 * access, and invoking one spins the editor in its direction. SpinEditAccessible changes only the
 * role of the top-level node.
 */
using System.Windows.Forms;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Repository;
namespace DevExpress.Accessibility {
    public class BaseSpinEditAccessible : ButtonEditAccessible {
        public BaseSpinEditAccessible(RepositoryItem item) : base(item) { }
        protected RepositoryItemBaseSpinEdit Item {
            get { return base.Item as RepositoryItemBaseSpinEdit; }
        }
        /// <summary>
        /// The spin button is caught here so it becomes a composite node with two directional
        /// children instead of a single plain button node.
        /// </summary>
        protected override void AddButton(DevExpress.XtraEditors.Controls.EditorButton button) {
            if(button.Index == Item.SpinButtonIndex) {
                AddChild(new SpinBoxAccessible(Item, button));
                return;
            }
            base.AddButton(button);
        }
        protected class SpinBoxAccessible : ButtonAccessible {
            public SpinBoxAccessible(RepositoryItemBaseSpinEdit item, DevExpress.XtraEditors.Controls.EditorButton button) : base(item, button) { }
            public BaseSpinEdit Edit { get { return base.Edit as BaseSpinEdit; } }
            public RepositoryItemBaseSpinEdit Item { get { return base.Item as RepositoryItemBaseSpinEdit; } }
            protected override AccessibleRole GetRole() {
                return AccessibleRole.SpinButton;
            }
            /// <summary>
            /// The box does nothing when invoked and reports no default action; the up and down
            /// children carry the actions.
            /// </summary>
            protected override void DoDefaultAction() { }
            protected override string GetDefaultAction() {
                return null;
            }
            /// <summary>
            /// Declares two children under the "spin" key; OnChildrenCountChanged then adds the up
            /// node before the down node.
            /// </summary>
            protected override ChildrenInfo GetChildrenInfo() {
                return new ChildrenInfo("spin", 2);
            }
            protected override void OnChildrenCountChanged() {
                AddChild(new SpinButtonAccessible(this, Item, Button, true));
                AddChild(new SpinButtonAccessible(this, Item, Button, false));
            }
            public override System.Drawing.Rectangle ClientBounds {
                get {
                    return base.ClientBounds;
                }
            }
            protected override string GetName() {
                string result = "Spin Buttons";
                return result;
            }
        }
        /// <summary>
        /// Node for one direction of the spin pair. It is built with the same EditorButton as its
        /// parent, but Button and GetInfo swap in the up or down part of the parent's painted info
        /// whenever that info exists.
        /// </summary>
        protected class SpinButtonAccessible : ButtonAccessible {
            SpinBoxAccessible spinBox;
            bool upButton;
            public SpinButtonAccessible(SpinBoxAccessible spinBox, RepositoryItemBaseSpinEdit item, DevExpress.XtraEditors.Controls.EditorButton button, bool upButton) : base(item, button) {
                this.spinBox = spinBox;
                this.upButton = upButton;
            }
            public override DevExpress.XtraEditors.Controls.EditorButton Button {
                get {
                    // GetSpinInfo is read again on each access, so the result follows the spin
                    // box's current view info; without info the button passed to the constructor
                    // is returned.
                    if(GetSpinInfo() != null) {
                        if(!upButton) return GetSpinInfo().DownButton;
                        return GetSpinInfo().UpButton;
                    }
                    return base.Button;
                }
            }
            /// <summary>
            /// Without spin info this returns null rather than the base result, which also makes
            /// GetName return null.
            /// </summary>
            public override DevExpress.XtraEditors.Drawing.EditorButtonObjectInfoArgs GetInfo() {
                if(GetSpinInfo() != null) {
                    if(!upButton) return GetSpinInfo().DownButtonInfo;
                    return GetSpinInfo().UpButtonInfo;
                }
                return null;
            }
            protected SpinButtonObjectInfoArgs GetSpinInfo() {
                // The null-conditional on spinBox makes a node with no parent report no info
                // instead of throwing.
                return spinBox?.GetInfo() as SpinButtonObjectInfoArgs;
            }
            /// <summary>
            /// The name follows the kind of the button in the info, not upButton, so a horizontal
            /// pair reads as left and right and a vertical pair as up and down; any other kind
            /// gives null.
            /// </summary>
            protected override string GetName() {
                if(GetInfo() == null) return null;
                switch(GetInfo().Button.Kind) {
                    case DevExpress.XtraEditors.Controls.ButtonPredefines.SpinLeft:
                        return GetString(AccStringId.ButtonSpinLeft);
                    case DevExpress.XtraEditors.Controls.ButtonPredefines.SpinRight:
                        return GetString(AccStringId.ButtonSpinRight);
                    case DevExpress.XtraEditors.Controls.ButtonPredefines.SpinUp:
                        return GetString(AccStringId.ButtonSpinUp);
                    case DevExpress.XtraEditors.Controls.ButtonPredefines.SpinDown:
                        return GetString(AccStringId.ButtonSpinDown);
                }
                return null;
            }
            /// <summary>
            /// Invoking the node spins the owning editor, passing true for the up node and false
            /// for the down node; nothing happens while the spin box has no editor.
            /// </summary>
            protected override void DoDefaultAction() {
                if(spinBox.Edit == null) return;
                if(upButton) spinBox.Edit.DoSpin(true);
                else spinBox.Edit.DoSpin(false);
            }
        }
    }
    /// <summary>
    /// Spin editor whose top-level node reports the spin-button role.
    /// </summary>
    public class SpinEditAccessible : BaseSpinEditAccessible {
        public SpinEditAccessible(RepositoryItem item) : base(item) { }
        protected override AccessibleRole GetRole() {
            return AccessibleRole.SpinButton;
        }
    }
}
