/*
 * Tracks a pending left-button press on an editable element of a FilterControl so that editor
 * validation can be held back while that click is in progress. BlockValidate records the element
 * type and the client-space press point and reports whether the type is one that defers
 * validation. MouseMove cancels the pending click once the pointer moves more than 3 px on either
 * axis. Setting Type to None while a click was pending calls owner.DoEditorValidate.
 */
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Filtering {
    internal sealed class ForceItemClick {
        FilterControl owner;
        ElementType type = ElementType.None;
        Point p = Point.Empty;
        public ForceItemClick(FilterControl control) {
            this.owner = control;
        }
        #region Properties
        public ElementType Type {
            get { return type; }
            set {
                if(type == value)
                    return;
                // Availability is captured before the change because the new type alone cannot
                // tell whether a click was pending.
                bool prev = IsAvailable;
                type = value;
                if(type == ElementType.None && prev)
                    owner.DoEditorValidate();
            }
        }
        public bool IsAvailable {
            get {
                return (p != Point.Empty) && (type == ElementType.Operation || type == ElementType.AggregateOperation ||
                    type == ElementType.Group || type == ElementType.NodeAction || type == ElementType.ItemCollection ||
                    type == ElementType.AdditionalOperandParameter || type == ElementType.FieldAction);
            }
        }
        #endregion
        public void MouseMove(MouseEventArgs args) {
            if(!IsAvailable) return;
            int xOffset = args.X - p.X;
            int yOffset = args.Y - p.Y;
            // Starting from (10, 10), a move to (14, 11) gives an x offset of 4, which exceeds 3
            // and drops the click.
            if(System.Math.Abs(xOffset) > 3 || System.Math.Abs(yOffset) > 3)
                Type = ElementType.None;
        }
        internal bool BlockValidate(FilterLabelInfoTextViewInfo vi, MouseButtons MouseButtons, Point MousePosition) {
            if(MouseButtons != MouseButtons.Left)
                return false;
            if(vi == null || vi.InfoText == null)
                return false;
            NodeEditableElement edit = vi.InfoText.Tag as NodeEditableElement;
            if(edit == null || edit.ElementType == ElementType.None)
                return false;
            // The field is written directly, skipping the setter, so recording a click never
            // triggers validation.
            type = edit.ElementType;
            // The screen position is converted to client coordinates so it matches the X and Y
            // values of later MouseEventArgs.
            p = owner.PointToClient(new Point(MousePosition.X, MousePosition.Y));
            return IsAvailable;
        }
    }
}
