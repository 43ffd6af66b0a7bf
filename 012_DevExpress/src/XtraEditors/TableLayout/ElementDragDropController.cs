/*
 * Drives design-time editing of elements inside a tile item laid out as a table. It tracks the
 * item, the selected and dragged elements, and an optional external drag point, and turns them
 * into cached rectangles and split lines. Calc must run after any of these change: it asks a
 * lazily created table calculator for the drop result, then rebuilds the selection and
 * drag-indicator bounds, the drop-target cell and the column and row splitters, in that order.
 * UpdateCursor, CalcHitInfo, CheckPressInDragIndicator and Draw only read those cached values, so
 * they show the state of the last Calc.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;

namespace DevExpress.XtraEditors.TableLayout {
    public class ElementDragDropController {
        /// <summary>
        /// The 16x16 size of the move glyph area that is placed just above the selected element's
        /// top-right corner.
        /// </summary>
        readonly Size DragIndicatorSize = new Size(16, 16);
        Rectangle DragIndicatorBounds { get; set; }
        Rectangle ElementSelectionBounds { get; set; }
        /// <summary>
        /// Rebuilt by every Calc; empty unless the item uses a table layout and is in table edit
        /// mode, so splitter cursors and hits only work there.
        /// </summary>
        List<TableSplitLine> SplitLines = new List<TableSplitLine>();
        /// <summary>
        /// Filled on each Calc and painted semi-transparent by Draw; Rectangle.Empty means there is
        /// nothing to highlight.
        /// </summary>
        Rectangle DropTargetCellBounds;
        /// <summary>
        /// Point.Empty (0,0) means no external drag; any other value makes the drop-target cell
        /// follow this point instead of the drop result.
        /// </summary>
        public Point ExternalDragPoint { get; set; }
        public Point PointerLocation { get; private set; }
        public TileItem Item { get; private set; }
        public TileItemElement DragElement { get; private set; }
        public TileItemElement SelectedElement { get; private set; }
        Color selectionColor = Color.Red;

        public TileItemViewInfo ItemInfo { get { return Item == null ? null : Item.ItemInfo; } }
        public TileItemElement StoredElement { get; private set; }

        public ElementDragDropController(TileControlViewInfo controlInfo) {
            SkinElement skinElement = CommonSkins.GetSkin(controlInfo.Owner.LookAndFeel.ActiveLookAndFeel)[CommonSkins.SkinSelection];
            // Alpha is forced to 255 so that the drawing code can apply its own transparency
            // levels (85, 50 and 20) to a solid base color.
            selectionColor = Color.FromArgb(255, skinElement.Color.GetBackColor());
        }
        public void UpdatePointerLocation(Point point) {
            PointerLocation = point;
        }
        public void UpdateCursor(Point mousePt) {
            Cursor cursor = Cursors.Default;
            // The drag indicator is checked before the split lines, so it wins where the two
            // overlap; a horizontal line resizes rows (north-south), a vertical one resizes
            // columns (west-east).
            TableSplitLine line = SplitLines.FirstOrDefault(x => x.DragBounds.Contains(mousePt));
            if (DragIndicatorBounds.Contains(mousePt))
                cursor = Cursors.SizeAll;
            else if (line != null) {
                cursor = line.LineOrientation == Orientation.Horizontal ? Cursors.SizeNS : Cursors.SizeWE;
            }
            Cursor.Current = cursor;
        }
        public void SetItem(TileItem item) {
            Item = item;
        }
        public void SetSelectedElement(TileItemElement element) {
            SelectedElement = element;
            UpdateSelectionBounds();
        }
        public void SetDragElement(TileItemElement element) {
            DragElement = element;
            // A clone is kept so that RestoreDragElementState can later copy the pre-drag state
            // back onto an element; a null element leaves the earlier clone in place.
            StoreDragElementState(element);
        }
        void StoreDragElementState(TileItemElement element) {
            if (element == null) return;
            StoredElement = element.Clone() as TileItemElement;
        }
        public void RestoreDragElementState(TileItemElement targetElement) {
            if (targetElement == null || StoredElement == null) return;
            targetElement.Assign(StoredElement);
        }
        void UpdateSelectionBounds() {
            TileItemElementViewInfo elementInfo = null;
            if (SelectedElement != null && Item != null && ItemInfo != null) {
                // Both bounds below become Rectangle.Empty when there is no selection, no item or
                // no view info for the selected element.
                elementInfo = ItemInfo.Elements.FirstOrDefault(x => x.Element == SelectedElement);
            }
            DragIndicatorBounds = GetDragIndicatorBounds(elementInfo);
            ElementSelectionBounds = GetElementSelectionBounds(elementInfo);
        }
        Rectangle GetDragIndicatorBounds(TileItemElementViewInfo elementInfo) {
            if (elementInfo == null) return Rectangle.Empty;
            // Anchored elements get no drag indicator, so they cannot be picked up by the glyph.
            if (((IAnchored)elementInfo).AnchorElement != null) return Rectangle.Empty;
            if (elementInfo.TextBoundsIsEmpty == false) {
                // Only the part of the text inside the item content counts. The glyph's left edge
                // sits on that part's right edge and its bottom on its top: for visible text at
                // (10,20) with size 50x15, the indicator is (60,4,16,16).
                Rectangle textBounds = elementInfo.ItemContentBounds;
                textBounds.Intersect(elementInfo.TextBounds);
                return new Rectangle(new Point(textBounds.Right, textBounds.Top - DragIndicatorSize.Height), DragIndicatorSize);
            } else if (!elementInfo.ImageBounds.IsEmpty) {
                Rectangle imageBounds = elementInfo.ItemContentBounds;
                imageBounds.Intersect(elementInfo.ImageBounds);
                return new Rectangle(new Point(imageBounds.Right, imageBounds.Top - DragIndicatorSize.Height), DragIndicatorSize);
            }
            return Rectangle.Empty;
        }
        Rectangle GetElementSelectionBounds(TileItemElementViewInfo elementInfo) {
            if (elementInfo == null) return Rectangle.Empty;
            if (!elementInfo.TextBoundsIsEmpty) {
                Rectangle textBounds = elementInfo.TextBounds;
                // Text selection grows by 3 pixels on each side and is not clipped to the content,
                // while image selection below is clipped to the content and not grown.
                textBounds.Inflate(3, 3);
                return textBounds;
            }
            else if (!elementInfo.ImageBounds.IsEmpty) {
                Rectangle imageBounds = elementInfo.ItemContentBounds;
                imageBounds.Intersect(elementInfo.ImageBounds);
                return imageBounds;
            }
            return Rectangle.Empty;
        }
        public ElementDragDropResultBase DropResult {
            get {
                // Never returns null, so callers can read IsEmpty and call ApplyTo without
                // checking for a missing result.
                if (Calculator.DropResult == null) return new ElementDragDropEmptyResult();
                return Calculator.DropResult;
            }
        }
        ElementDragDropCalculatorBase calculator;
        ElementDragDropCalculatorBase Calculator {
            get {
                if (calculator == null)
                    calculator = CreateCalculator();
                return calculator;
            }
        }
        ElementDragDropCalculatorBase CreateCalculator() {
            // Always a table calculator; it is created on first use and then reused for the
            // controller's lifetime.
            return new ElementDragDropTableCalculator(this);
        }
        public void Calc() {
            // The calculator runs first because UpdateDropTargetCell reads the fresh DropResult;
            // the bounds and splitters are then rebuilt from the current view info.
            Calculator.CalcDropResult();
            UpdateSelectionBounds();
            UpdateDropTargetCell();
            CalcSplitters();
        }
        void CalcSplitters() {
            SplitLines.Clear();
            ITableLayoutOwner tableOwner = Item;
            TileItemViewInfo itemInfo = ItemInfo;
            // Split lines exist only while the item uses a table layout and is in table edit mode.
            if (tableOwner == null || itemInfo == null || !itemInfo.IsTableLayout || !tableOwner.IsTableEditMode) return;
            // One vertical splitter runs along the right edge of each column except the last. It
            // grows downward row by row and is broken wherever a span crosses that edge.
            for (int i = 0; i < itemInfo.ActualColumns.Count - 1; i++) {
                TableColumnInfo column = itemInfo.ColumnDefInfos[itemInfo.ActualColumns[i]];
                Rectangle bounds = column.Bounds;
                Point start = new Point(bounds.Right, bounds.Top);
                Point end = new Point(bounds.Right, bounds.Top);
                // Selects the spans that cover column position i and the next one, meaning the
                // boundary lies inside the span; span indexes are compared with positions in
                // ActualColumns and ActualRows.
                var spans = ItemInfo.Item.OptionsTableLayout.Spans.Where(x => x.ColumnSpan > 1 && (i >= x.ColumnIndex && i < (x.ColumnIndex + x.ColumnSpan - 1)));
                for (int q = 0; q < itemInfo.ActualRows.Count; q++) {
                    // In a spanned row, the segment built so far is emitted if it has length, and
                    // a new one starts at that row's bottom. With 3 rows and a span over row 1,
                    // this yields top..row0.bottom and row1.bottom..row2.bottom.
                    if (spans.Any(x => q >= x.RowIndex && q < x.RowIndex + x.RowSpan)) {
                        if (start.Y != end.Y)
                            SplitLines.Add(new TableSplitLine(start, end, Orientation.Vertical, column));
                        int Y = itemInfo.RowDefInfos[itemInfo.ActualRows[q]].Bounds.Bottom;
                        start.Y = Y;
                        end.Y = Y;
                    } else
                        end.Y = itemInfo.RowDefInfos[itemInfo.ActualRows[q]].Bounds.Bottom;
                }
                // The last segment is added even when start equals end, which happens when the
                // final row is covered by a span.
                SplitLines.Add(new TableSplitLine(start, end, Orientation.Vertical, column));
            }
            // Same walk for horizontal splitters: along the bottom edge of each row but the last,
            // broken across columns covered by a row span.
            for (int i = 0; i < itemInfo.ActualRows.Count - 1; i++) {
                TableRowInfo row = itemInfo.RowDefInfos[itemInfo.ActualRows[i]];
                Rectangle bounds = row.Bounds;
                Point start = new Point(bounds.Left, bounds.Bottom);
                Point end = new Point(bounds.Left, bounds.Bottom);
                var spans = ItemInfo.Item.OptionsTableLayout.Spans.Where(x => x.RowSpan > 1 && (i >= x.RowIndex && i < (x.RowIndex + x.RowSpan - 1)));
                for (int q = 0; q < itemInfo.ActualColumns.Count; q++) {
                    if (spans.Any(x => q >= x.ColumnIndex && q < x.ColumnIndex + x.ColumnSpan)) {
                        if (start.X != end.X)
                            SplitLines.Add(new TableSplitLine(start, end, Orientation.Horizontal, row));
                        int X = itemInfo.ColumnDefInfos[itemInfo.ActualColumns[q]].Bounds.Right;
                        start.X = X;
                        end.X = X;
                    } else
                        end.X = itemInfo.ColumnDefInfos[itemInfo.ActualColumns[q]].Bounds.Right;
                }
                SplitLines.Add(new TableSplitLine(start, end, Orientation.Horizontal, row));
            }
        }
        void UpdateDropTargetCell() {
            if (ExternalDragPoint.IsEmpty) {
                UpdateDropTargetCellByDropResult();
                return;
            }
            UpdateDropTargetCellByExternalPoint(ExternalDragPoint);
        }
        /// <summary>
        /// Returns the column/row position of the cell under the point, or null when no cell
        /// contains it; Item must be set.
        /// </summary>
        public TableCell GetTableCellByPoint(Point pt) {
            ItemCellInfo cellInfo = GetCellInfoByPoint(pt);
            if (cellInfo != null)
                return new TableCell(cellInfo.ColumnIndex, cellInfo.RowIndex);
            return null;
        }
        ItemCellInfo GetCellInfoByPoint(Point pt) {
            // Cells flagged InSpan are preferred, so inside a merged area the span cell wins over
            // the plain cells beneath it.
            ItemCellInfo cellInfo = Item.ItemInfo.Cells.FirstOrDefault(x => x.Bounds.Contains(pt) && x.InSpan);
            if (cellInfo == null)
                cellInfo = Item.ItemInfo.Cells.FirstOrDefault(x => x.Bounds.Contains(pt));
            return cellInfo;
        }
        void UpdateDropTargetCellByExternalPoint(Point pt) {
            DropTargetCellBounds = Rectangle.Empty;
            // Leaves the highlight empty when no external point is set or there is no item.
            if (ExternalDragPoint.IsEmpty || Item == null) return;
            ItemCellInfo cell = GetCellInfoByPoint(pt);
            if (cell != null)
                DropTargetCellBounds = cell.Bounds;
        }
        void UpdateDropTargetCellByDropResult() {
            DropTargetCellBounds = Rectangle.Empty;
            if (DropResult.IsEmpty || Item == null) return;
            // The drop result is applied to a throwaway element only to read the target row and
            // column; the real dragged element is not touched.
            TileItemElement element = new TileItemElement();
            DropResult.ApplyTo(element, null);
            int hotRowIndex = element.RowIndex;
            int hotColumnIndex = element.ColumnIndex;
            // As in GetCellInfoByPoint, a span cell at the target position is preferred over a
            // plain cell with the same indexes.
            ItemCellInfo cell = Item.ItemInfo.Cells.FirstOrDefault(x => x.ColumnIndex == hotColumnIndex && x.RowIndex == hotRowIndex && x.InSpan);
            if (cell == null)
                cell = Item.ItemInfo.Cells.FirstOrDefault(x => x.ColumnIndex == hotColumnIndex && x.RowIndex == hotRowIndex);
            if (cell != null)
                DropTargetCellBounds = cell.Bounds;
        }
        public bool CheckPressInDragIndicator(Point hitPoint) {
            return DragIndicatorBounds.Contains(hitPoint);
        }
        internal void CalcHitInfo(ItemElementsDesignerHitInfo hitInfo) {
            if (ItemInfo == null || hitInfo == null) return;
            // A splitter hit takes precedence; in that case hitInfo.ElementInfo is left as it was.
            if (CheckTableSplitterHit(ItemInfo, hitInfo)) return;
            hitInfo.ElementInfo = CalcHitElement(ItemInfo, hitInfo.HitPoint);
        }
        protected virtual bool CheckTableSplitterHit(TileItemViewInfo itemInfo, ItemElementsDesignerHitInfo hitInfo) {
            foreach (var item in SplitLines)
                if (item.DragBounds.Contains(hitInfo.HitPoint)) {
                    hitInfo.SplitLine = item;
                    return true;
                }
            return false;
        }
        protected virtual TileItemElementViewInfo CalcHitElement(TileItemViewInfo itemInfo, Point point) {
            // Returns the first element in the view info's order whose hit test passes;
            // CalcHitElements below returns all of them instead.
            foreach (TileItemElementViewInfo info in itemInfo.Elements)
                if (info.CheckHitPoint(point)) return info;
            return null;
        }
        public List<TileItemElement> CalcHitElements(Point point) {
            List<TileItemElement> elements = new List<TileItemElement>();
            if (ItemInfo == null) return elements;
            foreach (TileItemElementViewInfo info in ItemInfo.Elements)
                if (info.CheckHitPoint(point)) elements.Add(info.Element);
            return elements;
        }
        void DrawCellsSelection(TileControlInfoArgs e, ITableLayoutOwner tableOwner, TileItemViewInfo itemInfo) {
            // Selected cells get the strongest tint (alpha 85). Only plain cells are looked up, so
            // a selection at a span's position is filled with the underlying cell's bounds.
            using (SolidBrush brush = new SolidBrush(Color.FromArgb(85, selectionColor))) {
                foreach (var cell in tableOwner.SelectedCells) {
                    ItemCellInfo cellInfo = itemInfo.Cells.Find(x => !x.InSpan && x.ColumnIndex == cell.Column && x.RowIndex == cell.Row);
                    if (cellInfo != null)
                        e.Cache.Graphics.FillRectangle(brush, cellInfo.Bounds);
                }
            }
            // A lighter tint (alpha 20) then marks empty cells in selected columns or rows,
            // excluding cells at a selected row-and-column crossing. For a selection at column 1,
            // row 2: column 1 is tinted outside row 2, and row 2 outside column 1.
            IEnumerable<int> selectedColumns = tableOwner.SelectedCells.Select(x => x.Column).Distinct();
            IEnumerable<int> selectedRows = tableOwner.SelectedCells.Select(x => x.Row).Distinct();
            using (SolidBrush brush = new SolidBrush(Color.FromArgb(20, selectionColor))) {
                foreach (var column in selectedColumns) {
                    List<ItemCellInfo> cellsInfo = itemInfo.Cells.FindAll(x => !x.InSpan && x.Element == null && x.ColumnIndex == column && !selectedRows.Contains(x.RowIndex));
                    cellsInfo.ForEach(x => e.Cache.Graphics.FillRectangle(brush, x.Bounds));
                }
                foreach (var row in selectedRows) {
                    List<ItemCellInfo> cellsInfo = itemInfo.Cells.FindAll(x => !x.InSpan && x.Element == null && !selectedColumns.Contains(x.ColumnIndex) && x.RowIndex == row);
                    cellsInfo.ForEach(x => e.Cache.Graphics.FillRectangle(brush, x.Bounds));
                }
            }
        }
        void DrawCells(TileControlInfoArgs e, ITableLayoutOwner tableOwner, TileItemViewInfo itemInfo) {
            using (Pen pen = new Pen(Color.DarkGray) { DashStyle = DashStyle.Dot }) {
                // Plain cells are drawn first and span cells over them, so a span's outline is
                // drawn after the grid lines it covers.
                List<ItemCellInfo> cells = itemInfo.GetCellsWithoutSpan();
                foreach (var item in cells)
                    DrawCell(e, pen, item.Bounds, item.RowIndex, item.ColumnIndex);
                IEnumerable<ItemCellInfo> spans = itemInfo.Cells.Where(x => x.InSpan);
                foreach (var item in spans) {
                    DrawCell(e, pen, item.Bounds, item.RowIndex, item.ColumnIndex);
                }
            }
        }
        void DrawCell(TileControlInfoArgs e, Pen pen, Rectangle bounds, int row, int column) {
            Line line1 = new Line { Point1 = bounds.Location, Point2 = new Point(bounds.Right, bounds.Top) };
            Line line2 = new Line { Point1 = new Point(bounds.Left, bounds.Bottom), Point2 = new Point(bounds.Right, bounds.Bottom) };
            Line line3 = new Line { Point1 = new Point(bounds.Left, bounds.Top), Point2 = new Point(bounds.Left, bounds.Bottom) };
            Line line4 = new Line { Point1 = new Point(bounds.Right, bounds.Top), Point2 = new Point(bounds.Right, bounds.Bottom) };
            // Each cell draws only its right and bottom edges, plus the top edge in row 0 and the
            // left edge in column 0, so shared edges are stroked once.
            line4.Draw(e.Cache.Graphics, pen);
            line2.Draw(e.Cache.Graphics, pen);
            if (row == 0) line1.Draw(e.Cache.Graphics, pen);
            if (column == 0) line3.Draw(e.Cache.Graphics, pen);
        }
        void DrawDropTargetCell(TileControlInfoArgs e) {
            using (SolidBrush brush = new SolidBrush(Color.FromArgb(50, selectionColor))) {
                e.Cache.Graphics.FillRectangle(brush, DropTargetCellBounds);
            }
        }
        void DrawElementSelection(TileControlInfoArgs e) {
            using (Pen pen = new Pen(selectionColor)) {
                e.Cache.Graphics.DrawRectangle(pen, ElementSelectionBounds);
            }
        }
        struct Line {
            public Point Point1 { get; set; }
            public Point Point2 { get; set; }
            public void Draw(Graphics g, Pen pen) {
                g.DrawLine(pen, Point1, Point2);
            }
        }
        public void Draw(TileControlInfoArgs e) {
            if (Item == null) return;
            ITableLayoutOwner tableOwner = Item;
            // Nothing is drawn outside table edit mode, not even the element selection or drag
            // indicator.
            if (!tableOwner.IsTableEditMode) return;
            TileItemViewInfo itemInfo = Item.ItemInfo;
            // The grid, cell selection and drop-target fill are clipped to the item bounds; the
            // clip is restored only when a clip region was actually saved.
            GraphicsClipState state = e.Cache.ClipInfo.SaveAndSetClip(itemInfo.Bounds);
            try {
                DrawCells(e, tableOwner, itemInfo);
                DrawCellsSelection(e, tableOwner, itemInfo);
                DrawDropTargetCell(e);
            } finally {
                if (state != null && state.ClipRegion != null) {
                    e.Cache.ClipInfo.RestoreClip(state);
                    state.Dispose();
                }
            }
            // Drawn after the clip is restored, so the selection frame and the glyph above the
            // element can extend past the item bounds.
            DrawElementSelection(e);
            // The move glyph is shown only while no element is being dragged and an indicator
            // position exists.
            if (DragElement == null)
                if (!DragIndicatorBounds.IsEmpty) {
                    e.Cache.Graphics.DrawImageUnscaled(MoveGlyph, DragIndicatorBounds.Location);
                }
        }
        Bitmap glyph;
        Bitmap MoveGlyph {
            get {
                if (glyph == null) {
                    // Loaded once from the assembly's embedded resources and cached for later
                    // paints.
                    glyph = ResourceImageHelperCore.CreateBitmapFromResources("DevExpress.XtraEditors.TileControl.Images.Drag-Indicator.png", System.Reflection.Assembly.GetExecutingAssembly());
                    glyph.MakeTransparent();
                }
                return glyph;
            }
        }
        public Point GetSelectedElementLocation() {
            // Returns the top-left of the selected element's text or image, clipped to the item
            // content, with text taking precedence; Point.Empty when there is nothing to locate.
            if (SelectedElement == null || Item == null) return Point.Empty;
            TileItemElementViewInfo elementInfo = Item.ItemInfo.Elements.FirstOrDefault(x => x.Element == SelectedElement);
            if (elementInfo == null) return Point.Empty;
            Rectangle contentBounds = elementInfo.ItemContentBounds;
            if (!elementInfo.TextBoundsIsEmpty) {
                Rectangle textBounds = elementInfo.TextBounds;
                textBounds.Intersect(contentBounds);
                return textBounds.Location;
            } else if(!elementInfo.ImageBounds.IsEmpty) {
                Rectangle imageBounds = elementInfo.ImageBounds;
                imageBounds.Intersect(contentBounds);
                return imageBounds.Location;
            }
            return Point.Empty;
        }

    }
}
