/*
 * Accessible node for the text area of a text editor. It reads the editor from the repository
 * item's OwnerEdit each time and anchors itself to the inner mask box when there is one. It takes
 * role, value and name from the editor's own accessible object, and adds its own focusable,
 * password, read-only and focus states.
 */
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.Accessibility {
    public class TextAccessible : BaseAccessible {
        DevExpress.XtraEditors.Repository.RepositoryItemTextEdit item;
        public TextAccessible(DevExpress.XtraEditors.Repository.RepositoryItemTextEdit item) {
            this.item = item;
        }
        protected DevExpress.XtraEditors.Repository.RepositoryItemTextEdit Item { get { return item; } }
        protected DevExpress.XtraEditors.TextEdit Edit { get { return Item?.OwnerEdit; } }
        protected virtual bool Focused {
            get {
                return Edit?.ContainsFocus ?? false;
            }
        }
        /// <summary>
        /// The mask box when present, otherwise the editor itself, which may be null.
        /// </summary>
        public override Control GetOwnerControl() {
            if(Edit?.MaskBoxInternal == null) return Edit;
            return Edit.MaskBoxInternal;
        }
        protected override Rectangle RectangleToScreen(Rectangle bounds) {
            if(Edit == null) return bounds;
            return Edit.RectangleToScreen(bounds);
        }
        /// <summary>
        /// The mask box rectangle is in editor client coordinates, and RectangleToScreen converts
        /// it through the editor; a missing or hidden editor gives an empty rectangle.
        /// </summary>
        public override Rectangle ClientBounds {
            get {
                if(Edit != null && Edit.Visible)
                    return Edit.ViewInfo.MaskBoxRect;
                return Rectangle.Empty;
            }
        }
        protected override AccessibleRole GetRole() {
            if(Edit == null) return AccessibleRole.Text;
            return Edit.DXAccessible.AccessibleRole;
        }
        /// <summary>
        /// Base state first, then Focusable always, Protected for password boxes, read-only
        /// handling, and Focused last.
        /// </summary>
        protected override AccessibleStates GetState() {
            AccessibleStates result = base.GetState();
            result |= AccessibleStates.Focusable;
            if(Item != null && Item.IsPasswordBox) {
                result |= AccessibleStates.Protected;
            }
            result = UpdateReadonlyState(result);
            if (Focused) {
                result |= AccessibleStates.Focused;
            }
            return result;
        }
        /// <summary>
        /// With an edit controller, only the editor's ReadOnly counts; without one, the node is
        /// read-only when the mask box is missing, read-only or hidden.
        /// </summary>
        protected virtual AccessibleStates UpdateReadonlyState(AccessibleStates state) {
            if(Edit?.EditController != null) {
                if (Edit.ReadOnly)
                    state |= AccessibleStates.ReadOnly;
                return state;
            }
            if(Edit?.MaskBoxInternal == null || Edit.MaskBoxInternal.ReadOnly || !Edit.MaskBoxInternal.Visible)
                return state | AccessibleStates.ReadOnly;
            return state;
        }
        /// <summary>
        /// Value is read from and written to the editor's accessible object; without an editor it
        /// reads null and writes are dropped.
        /// </summary>
        public override string Value {
            get {
                TextEditAccessible acc = Edit?.DXAccessible;
                return acc?.Value;
            }
            set {
                TextEditAccessible acc = Edit?.DXAccessible;
                if(acc != null)
                    acc.Value = value;
            }
        }
        protected override string GetName() {
            TextEditAccessible acc = Edit?.DXAccessible;
            return acc?.AccessibleName;
        }
        /// <summary>
        /// Help queries are forwarded to the repository item.
        /// </summary>
        public override bool RaiseQueryAccessibilityHelp(QueryAccessibilityHelpEventArgs e) {
            return Item.RaiseQueryAccessibilityHelp(e);
        }
    }
}
