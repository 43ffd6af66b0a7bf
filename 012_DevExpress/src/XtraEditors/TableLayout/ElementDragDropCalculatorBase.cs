/*
 * Defines the common shape of an element drag-and-drop calculation. A calculator is bound to one
 * controller and reads the dragged element and the item view info from it. Each CalcDropResult
 * call first refreshes the dragged element's view info and then asks the subclass's Calc for a
 * result. Results start out empty and apply themselves to a target element, and the empty result
 * changes nothing.
 */
using System.Collections.Generic;
using System.Drawing;
using System.Linq;

namespace DevExpress.XtraEditors.TableLayout {
    public abstract class ElementDragDropCalculatorBase {
        public ElementDragDropController Controller { get; private set; }
        public ElementDragDropResultBase DropResult { get; protected set; }
        protected TileItemElementViewInfo ElementInfo { get; private set; }
        protected TileItemElement Element { get { return Controller.DragElement; } }
        protected TileItemViewInfo ItemInfo { get { return Controller.ItemInfo; } }
        protected abstract ElementDragDropResultBase Calc();
        public ElementDragDropCalculatorBase(ElementDragDropController controller) {
            Controller = controller;
        }
        public void CalcDropResult() {
            // Cleared first so that view info from an earlier item never reaches Calc; it stays
            // null when there is no item or the dragged element has no view info in it.
            ElementInfo = null;
            if (ItemInfo != null)
                ElementInfo = ItemInfo.Elements.FirstOrDefault(x => x.Element == Element);
            DropResult = Calc();
        }
        public abstract IEnumerable<ElementDragDropSnapBase> GetUIElements();
    }
    public abstract class ElementDragDropResultBase {
        public bool IsEmpty { get; set; }
        public ElementDragDropResultBase() {
            // A result counts as empty until a calculator marks it otherwise; the controller skips
            // the drop-target highlight while it is empty.
            IsEmpty = true;
        }
        public abstract void ApplyTo(TileItemElement targetElement, TileItemElement prevStateElement);
    }
    public class ElementDragDropEmptyResult : ElementDragDropResultBase {
        public override void ApplyTo(TileItemElement targetElement, TileItemElement prevStateElement) {
        }
    }
    public class ElementDragDropSnapBase {
        public Rectangle Bounds { get; set; }
        public Color Color { get; set; }
    }
}
