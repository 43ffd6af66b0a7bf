/*
 * Finds the empty table cell under the pointer while an element is dragged, and moves the element
 * into that cell. Calc turns every cell without an element into a pink target and then looks for
 * the one containing Controller.PointerLocation. ElementDragDropTableResult.ApplyTo writes the
 * chosen row and column, then either resets the text and image placement or copies it from a
 * previous state.
 */
namespace DevExpress.XtraEditors.TableLayout {
    using System.Collections.Generic;
    using System.Drawing;

    public class ElementDragDropTableSnap : ElementDragDropSnapBase {
        public int ColumnIndex { get; set; }
        public int RowIndex { get; set; }
    }

    public class ElementDragDropTableResult : ElementDragDropResultBase {
        public int ColumnIndex { get; private set; }
        public int RowIndex { get; private set; }

        /// <summary>
        /// Column comes first in the parameters, while ApplyTo writes the row first.
        /// </summary>
        public void SetPosition(int columnIndex, int rowIndex) {
            this.ColumnIndex = columnIndex;
            this.RowIndex = rowIndex;
        }
        public override void ApplyTo(TileItemElement targetElement, TileItemElement prevStateElement) {
            targetElement.RowIndex = this.RowIndex;
            targetElement.ColumnIndex = this.ColumnIndex;
            // With no previous state, text and image are centred with zero locations; otherwise
            // they keep the placement they had before.
            if(prevStateElement == null) {
                targetElement.TextLocation = Point.Empty;
                targetElement.ImageLocation = Point.Empty;
                targetElement.TextAlignment = TileItemContentAlignment.MiddleCenter;
                targetElement.ImageAlignment = TileItemContentAlignment.MiddleCenter;
            }
            else {
                targetElement.TextLocation = prevStateElement.TextLocation;
                targetElement.ImageLocation = prevStateElement.ImageLocation;
                targetElement.TextAlignment = prevStateElement.TextAlignment;
                targetElement.ImageAlignment = prevStateElement.ImageAlignment;
            }
        }
    }

    public class ElementDragDropTableCalculator : ElementDragDropCalculatorBase {
        List<ElementDragDropTableSnap> TableSnapRects = new List<ElementDragDropTableSnap>();

        public ElementDragDropTableCalculator(ElementDragDropController controller) : base(controller) {
        }
        protected override ElementDragDropResultBase Calc() {
            ElementDragDropTableResult result = new ElementDragDropTableResult();
            // Cleared before the null check so stale cell targets are not drawn.
            TableSnapRects.Clear();
            if(ElementInfo == null)
                return result;
            CalcTableSnapRects();
            UpdateResult(result);
            return result;
        }
        void UpdateResult(ElementDragDropTableResult res) {
            res.IsEmpty = false;
            foreach(ElementDragDropTableSnap snap in TableSnapRects) {
                // Unlike the snap calculator, this tests the pointer position rather than the
                // element bounds, and the first cell containing it wins.
                if(snap.Bounds.Contains(Controller.PointerLocation)) {
                    res.SetPosition(snap.ColumnIndex, snap.RowIndex);
                    return;
                }
            }
            // IsEmpty is set back to true only when the pointer is over no empty cell.
            res.IsEmpty = true;
        }
        void CalcTableSnapRects() {
            foreach(ItemCellInfo cell in ItemInfo.Cells) {
                // Only cells without an element become targets, so an element cannot be dropped
                // onto an occupied cell.
                if(cell.Element == null) {
                    ElementDragDropTableSnap info = new ElementDragDropTableSnap();
                    info.Bounds = cell.Bounds;
                    info.ColumnIndex = cell.ColumnIndex;
                    info.RowIndex = cell.RowIndex;
                    info.Color = Color.Pink;
                    TableSnapRects.Add(info);
                }
            }
        }

        public override IEnumerable<ElementDragDropSnapBase> GetUIElements() {
            // Returns the list itself, which the next Calc clears and refills.
            return TableSnapRects;
        }
    }
}
