/*
 * Handles mouse and keyboard input on a tile item's table-layout design surface: selecting
 * elements, dragging them to new positions, dragging split lines to resize columns and rows, and
 * selecting rectangles of cells. The table owner is resolved lazily on mouse move as the first
 * item of the first group, and most other members depend on it being set. Mouse down records the
 * pressed hit info, OnMouseMoveNormal decides which mode to start, OnMouseMove drives the active
 * mode, and mouse up ends it or treats the press as a click. Selected and dragged element state
 * lives in the element drag-drop controller, which this handler keeps in step with the elements
 * designer.
 */
namespace DevExpress.XtraEditors.TableLayout {
    using DevExpress.Utils;
    using System;
    using System.Drawing;
    using System.Windows.Forms;
    using DevExpress.XtraEditors.ImageGalleryControl;
    using DevExpress.XtraEditors.TileControl;
    using System.Collections.Generic;
    using System.Linq;

    public class ItemElementsDesignerHandler : ItemElementsDesignerHandlerBase {
        /// <summary>
        /// Elements under the pointer at the last click on an element; the HitElements setter
        /// reorders it so repeated clicks cycle through overlapping elements.
        /// </summary>
        List<TileItemElement> hitElements;
        public ITableLayoutOwner TableOwner { get; private set; }
        public ITileItemElementsDesigner ElementsDesigner { get; private set; }

        /// <summary>
        /// Read from ControlInfo on every access rather than cached.
        /// </summary>
        ElementDragDropController DragDropController { get { return ControlInfo.ElementDragDropController; } }

        /// <summary>
        /// Starts as a hit info built from null so it is never null before the first press.
        /// </summary>
        ItemElementsDesignerHitInfo fPressedInfo = new ItemElementsDesignerHitInfo(null);
        public ItemElementsDesignerHandler(TileControlHandler handler) : base(handler) {
        }
        /// <summary>
        /// Returns the first item of the first group, or null when there is no control handler, no
        /// groups, or the first group has no items.
        /// </summary>
        ITableLayoutOwner GetTableOwner() {
            if(ControlHandler == null) return null;
            TileGroupCollection gr = ControlHandler.Control.Groups;
            TileGroup g = gr.Count > 0 ? gr[0] : null;
            TileItem tile = g != null && g.Items.Count > 0 ? g.Items[0] : null;
            return tile;
        }
        /// <summary>
        /// Runs only until a non-null owner is found; while GetTableOwner returns null, it retries
        /// on every mouse move, including the controller and property-change calls.
        /// </summary>
        void UpdateTableOwner() {
            if(TableOwner != null) return;
            TableOwner = GetTableOwner();
            ElementsDesigner = TableOwner as ITileItemElementsDesigner;
            DragDropController.SetItem(TableOwner as TileItem);
            ControlInfo.Owner.OnPropertiesChanged();
        }

        bool IsDraggingElement { get; set; }
        public TileItemElement DragElement { get; private set; }
        public Point ElementDragOffset { get; private set; }

        bool IsDraggingSplitter { get; set; }
        TableSplitLine DragSplitter { get; set; }
        /// <summary>
        /// Pointer location at the press on a split line; OnSplitterDrag measures travel from it.
        /// </summary>
        public Point SplitterDragStartPt { get; private set; }
        /// <summary>
        /// Width and height of the dragged splitter's element bounds, captured when the drag
        /// starts.
        /// </summary>
        public Point SplitterDragOffset { get; private set; }

        bool IsSelectingCells { get; set; }
        public Point SelectingCellsStartPt { get; private set; }
        public TileItemElement SelectedElement { get { return DragDropController.SelectedElement; } }

        /// <summary>
        /// Builds control-level hit info first, then lets the drag-drop controller fill in the
        /// designer-specific parts read elsewhere, such as SplitLine and ElementInfo.
        /// </summary>
        ItemElementsDesignerHitInfo CalcHitInfo(Point pt) {
            TileControlHitInfo h = ControlHandler.CalcHitInfo(pt);
            ItemElementsDesignerHitInfo info = new ItemElementsDesignerHitInfo(h);
            DragDropController.CalcHitInfo(info);
            return info;
        }
        /// <summary>
        /// Clears the selection in both the controller and the elements designer so the two stay in
        /// step.
        /// </summary>
        void ResetSelectedElement() {
            DragDropController.SetSelectedElement(null);
            ElementsDesigner.SelectedElement = null;
        }
        /// <summary>
        /// Raises the changed event only when asked and cells were actually cleared; with no
        /// selected cells and raiseEvent true, no event fires.
        /// </summary>
        void ResetSelectedCells(bool raiseEvent = false) {
            if(TableOwner == null) return;
            raiseEvent = TableOwner.SelectedCells.Count > 0 && raiseEvent;
            TableOwner.SelectedCells.Clear();
            if(raiseEvent) (TableOwner as TileItem).RaiseTableSelectedChanged();
        }
        /// <summary>
        /// Only the left button counts. A press on the drag indicator stores the grab offset that
        /// OnElementDrag subtracts, and a press on a split line stores the start point; the drags
        /// themselves begin on later moves.
        /// </summary>
        public override void OnMouseDown(MouseEventArgs e) {
            if(e.Button != MouseButtons.Left) return;
            fPressedInfo = CalcHitInfo(e.Location);
            if(DragDropController.CheckPressInDragIndicator(e.Location)) {
                ElementDragOffset = ControlHandler.GetDistance(e.Location, DragDropController.GetSelectedElementLocation());
                return;
            }
            if(fPressedInfo.SplitLine != null) {
                SplitterDragStartPt = e.Location;
                return;
            }
        }
        /// <summary>
        /// Ends whichever modes are active, then checks for a click on an element. The finally
        /// block clears pressed info and the hit point even on the early return.
        /// </summary>
        public override void OnMouseUp(MouseEventArgs e) {
            try {
                bool endElementDrag = false, endSplitterDrag = false, endCellsSelection = false;
                if(IsDraggingSplitter) {
                    OnSplitterDrop();
                    IsDraggingSplitter = false;
                    DragSplitter = null;
                    SplitterDragStartPt = Point.Empty;
                    endSplitterDrag = true;
                }
                if(IsDraggingElement) {
                    OnElementDrop(false);
                    IsDraggingElement = false;
                    DragElement = null;
                    endElementDrag = true;
                }
                if(IsSelectingCells) {
                    EndCellsSelection();
                    endCellsSelection = true;
                }
                ItemElementsDesignerHitInfo hi = CalcHitInfo(e.Location);
                // Press and release on the same element info count as a click on that element;
                // returning here skips the plain-click cell selection below.
                if(fPressedInfo.ElementInfo != null && hi.ElementInfo != null && fPressedInfo.ElementInfo == hi.ElementInfo) {
                    HitElements = DragDropController.CalcHitElements(e.Location);
                    // After the setter's rotation, repeated clicks on the same overlapping stack
                    // select each element in turn: hits [A,B,C] select A, and the next identical
                    // click reorders to [B,C,A] and selects B.
                    ElementsDesigner.SelectedElement = HitElements[0];
                    ResetSelectedCells(raiseEvent: true);
                    return;
                }
                // A release that ended no drag or selection is a plain click: starting and ending
                // at once selects the single cell under the pointer and raises the changed event.
                if(!endElementDrag && !endCellsSelection && !endSplitterDrag) {
                    StartCellsSelection(e.Location);
                    EndCellsSelection();
                }
            }
            finally {
                ControlInfo.SetPressedInfoCore(null);
                ControlHandler.HitPoint = TileControlHandler.InvalidHitPoint;
            }

        }

        /// <summary>
        /// The owner is resolved first because the calls below use it. The cursor is left alone
        /// during cell selection or an element drag.
        /// </summary>
        public override void OnMouseMove(MouseEventArgs e) {
            UpdateTableOwner();
            DragDropController.UpdatePointerLocation(e.Location);
            if(!IsSelectingCells && !IsDraggingElement) DragDropController.UpdateCursor(e.Location);            
            // An element drag starts only while the left button is held and both the press point
            // and the current point lie in the drag indicator.
            if(e.Button == MouseButtons.Left && !IsDraggingSplitter && !IsDraggingElement && DragDropController.SelectedElement != null 
                && DragDropController.CheckPressInDragIndicator(fPressedInfo.HitPoint) && DragDropController.CheckPressInDragIndicator(e.Location)) {
                StartElementDragging(DragDropController.SelectedElement);
            }
            // Only one active mode is driven per move, checked in the order splitter, element,
            // cells.
            if(IsDraggingSplitter) {
                OnSplitterDrag(e.Location);
                return;
            }
            if(IsDraggingElement) {
                OnElementDrag(e.Location);
                return;
            }
            if(IsSelectingCells) {
                OnCellsSelection(e.Location);
                return;

            }        
        }

        /// <summary>
        /// Returns true when it starts a mode. Priority: a drag indicator under the pointer, then a
        /// split line hit at the press, then cell selection anchored at the current location.
        /// </summary>
        public override bool OnMouseMoveNormal(MouseEventArgs e) {
            if(!IsDraggingSplitter && !IsDraggingElement && DragDropController.SelectedElement != null && DragDropController.CheckPressInDragIndicator(e.Location)) {
                StartElementDragging(DragDropController.SelectedElement);
                return true;
            }
            if(!IsDraggingSplitter && !IsDraggingElement && fPressedInfo.SplitLine != null) {
                StartSplitterDragging(fPressedInfo.SplitLine);
                return true;
            }
            if(!IsSelectingCells && !IsDraggingElement && !IsDraggingSplitter) {
                StartCellsSelection(e.Location);
                return true;
            }
            return false;
        }

        /// <summary>
        /// Escape cancels only an element drag, restoring the element's saved state; splitter drags
        /// and cell selection are unaffected.
        /// </summary>
        public override void OnKeyDown(KeyEventArgs e) {
            if(e.KeyData == Keys.Escape && IsDraggingElement) {
                OnElementDrop(cancel: true);
                IsDraggingElement = false;
                DragElement = null;
            }
        }

        List<TileItemElement> HitElements {
            get { return hitElements; }
            // When the new list holds the same elements as the current one, the current list is
            // kept and its first element moves to the end; otherwise the new list replaces it.
            set {
                if(ListsContentAreEqual(value, hitElements)) {
                    TileItemElement el = hitElements[0];
                    hitElements.Remove(el);
                    hitElements.Add(el);
                    return;
                }
                hitElements = value;
            }
        }
        bool ListsContentAreEqual(List<TileItemElement> list1, List<TileItemElement> list2) {
#pragma warning disable MA0015
            // Null on either side or differing counts give false; otherwise the lists match when
            // each set difference is empty. Except works on distinct values, so order and
            // duplicates are ignored.
            if(list1 == null || list2 == null || list1.Count != list2.Count) return false;
            int exceptCount1 = list1.Except(list2).Count();
            int exceptCount2 = list2.Except(list1).Count();
            return exceptCount1 == 0 && exceptCount2 == 0;
#pragma warning restore
        }

        #region Splitter
        /// <summary>
        /// Stops scrolling, captures the mouse so moves outside the control still arrive, and
        /// clears hover before the drag.
        /// </summary>
        void StartSplitterDragging(TableSplitLine splitter) {
            DragSplitter = splitter;
            ControlHandler.StopScrollTimer();
            ControlInfo.Owner.Control.Capture = true;
            ControlInfo.SetHoverInfoCore(null);            
            IsDraggingSplitter = true;
            // Sets each star length's Value to its current pixel size, so the pixel deltas applied
            // in OnSplitterDrag work on the same scale.
            if(splitter.LineOrientation == Orientation.Vertical) ConvertStarColumns();
            else ConvertStarRows();
            SplitterDragOffset = new Point(splitter.ElementInfo.Bounds.Width, splitter.ElementInfo.Bounds.Height);
        }
        /// <summary>
        /// The new length is the travel from the start plus the splitter's original size, and the
        /// neighbour takes the opposite change. Example: start X 100, pointer 130, width 80, length
        /// 80 gives diff 30+80-80 = 30, so 110; at pointer 140, diff 40+80-110 = 10, giving 120.
        /// </summary>
        void OnSplitterDrag(Point point) {
            point.Offset(-SplitterDragStartPt.X, -SplitterDragStartPt.Y);
            TableDefinitionLength dLength = DragSplitter.ElementInfo.LengthElement.Length;
            if(DragSplitter.LineOrientation == Orientation.Vertical) {
                double diff = point.X + SplitterDragOffset.X - dLength.Value;
                BaseTableDefinition next = TableLayoutHelper.GetColumnNextTo(TableOwner.Columns, DragSplitter.ElementInfo.LengthElement);
                double savedLength = dLength.Value;
                double? savedNextLength = null;
                if(next != null) {
                    savedNextLength = next.Length.Value;
                    next.Length.Value -= diff;
                }
                dLength.Value += diff;
                // If either assignment left its value unchanged, both lengths are restored, so the
                // column and its neighbour move together or not at all. With no next column only
                // the dragged one changes.
                if(savedLength == dLength.Value || (savedNextLength != null && savedNextLength == next.Length.Value)) {
                    dLength.Value = savedLength;
                    if(next != null)
                        next.Length.Value = savedNextLength.Value;
                }
            }
            else {
                // Same as the vertical case, using Y travel, the splitter height and the next row.
                double diff = point.Y + SplitterDragOffset.Y - dLength.Value;
                BaseTableDefinition next = TableLayoutHelper.GetRowNextTo(TableOwner.Rows, DragSplitter.ElementInfo.LengthElement);
                double savedLength = dLength.Value;
                double? savedNextLength = null;
                if(next != null) {
                    savedNextLength = next.Length.Value;
                    next.Length.Value -= diff;
                }
                dLength.Value += diff;
                if(savedLength == dLength.Value || (savedNextLength != null && savedNextLength == next.Length.Value)) {
                    dLength.Value = savedLength;
                    if(next != null) next.Length.Value = savedNextLength.Value;
                }
            }
        }
        /// <summary>
        /// Lengths were already changed during the drag; dropping only raises the owner's
        /// splitter-drop event.
        /// </summary>
        void OnSplitterDrop() {
            (TableOwner as TileItem).RaiseTableSplitterDrop();            
        }
        #endregion Splitter

        #region Element
        /// <summary>
        /// Hands the element to the controller as the drag element and moves the content location
        /// to the first group's bounds location.
        /// </summary>
        void StartElementDragging(TileItemElement element) {
            DragElement = element;
            ControlHandler.StopScrollTimer();
            ControlInfo.Owner.Control.Capture = true;
            ControlInfo.SetHoverInfoCore(null);
            DragDropController.SetDragElement(element);
            IsDraggingElement = true;
            ControlInfo.ContentLocation = ControlInfo.Groups[0].TotalBounds.Location;
        }
        /// <summary>
        /// Text takes precedence: an element showing text has its text moved with manual alignment,
        /// otherwise an element with non-empty image bounds has its image moved.
        /// </summary>
        void OnElementDrag(Point point) {
            TileItemElement element = DragElement;
            if(element == null) return;
            TileItemViewInfo info = DragDropController.Item.ItemInfo;
            Rectangle contentBounds = info.GetContentBoundsByElement(element);
            TileItemElementViewInfo eView = info.Elements.FirstOrDefault(x => x.Element == element);
            Point newPoint =  point;
            // Converts the pointer to content-relative coordinates less the grab offset; it must
            // match how GetDistance computes ElementDragOffset.
            newPoint.Offset(-contentBounds.X - ElementDragOffset.X, -contentBounds.Y - ElementDragOffset.Y);
            if(!string.IsNullOrEmpty(eView.Text)) {
                element.TextAlignment = TileItemContentAlignment.Manual;
                element.TextLocation = newPoint;
                return;
            }
            if(!eView.ImageBounds.IsEmpty) {
                element.ImageAlignment = TileItemContentAlignment.Manual;
                element.ImageLocation = newPoint;
            }
        }

        /// <summary>
        /// A cancelled drop or an empty drop result restores the saved state; otherwise the result
        /// is applied using the stored element.
        /// </summary>
        void OnElementDrop(bool cancel) {
            ElementDragDropController dController = DragDropController;
            ElementDragDropResultBase result = dController.DropResult;
            if(cancel || result.IsEmpty) dController.RestoreDragElementState(dController.DragElement);
            else result.ApplyTo(dController.DragElement, dController.StoredElement);
            // The index is taken before the event is raised, and the selection is then re-read
            // from Elements at that index, so it selects whatever element occupies that position
            // afterwards.
            int ind = dController.Item.Elements.IndexOf(dController.DragElement);
            RaiseElementDrop();            
            dController.SetDragElement(null);
            dController.SetSelectedElement(dController.Item.Elements[ind]);
            ElementsDesigner.SelectedElement = dController.Item.Elements[ind];
        }
        /// <summary>
        /// Does nothing when no table owner has been resolved.
        /// </summary>
        void RaiseElementDrop() {
            if(TableOwner == null) return;
            TileItem item = TableOwner as TileItem;
            item.RaiseElementDrop();
        }
        #endregion Element

        /// <summary>
        /// Records the anchor and selects immediately so the anchor cell appears at once.
        /// </summary>
        void StartCellsSelection(Point pt) {
            IsSelectingCells = true;
            SelectingCellsStartPt = pt;
            OnCellsSelection(pt);
        }
        /// <summary>
        /// Each call clears the element and cell selections and rebuilds the rectangle from the
        /// anchor cell to the cell under the pointer. Cells inside a span are skipped in both
        /// lookups. An anchor outside every cell selects nothing; a pointer outside every cell
        /// selects only the anchor cell.
        /// </summary>
        void OnCellsSelection(Point pt) {
            ResetSelectedElement();
            ResetSelectedCells();
            TileItemViewInfo info = (TableOwner as TileItem).ItemInfo;
            ItemCellInfo c1 = info.Cells.FirstOrDefault(x => !x.InSpan && x.Bounds.Contains(SelectingCellsStartPt));
            ItemCellInfo c2 = info.Cells.FirstOrDefault(x => !x.InSpan && x.Bounds.Contains(pt));
            if(c1 == null) return;
            if(c2 == null || c1 == c2) {
                TableOwner.SelectedCells.Add(new TableCell(c1.ColumnIndex, c1.RowIndex));
                Invalidate();
                return;
            }
            // Example: anchor at column 1, row 0 and pointer at column 3, row 2 add columns 1 to 3
            // by rows 0 to 2, nine cells.
            int min_r = Math.Min(c1.RowIndex, c2.RowIndex);
            int min_c = Math.Min(c1.ColumnIndex, c2.ColumnIndex);
            int max_r = Math.Max(c1.RowIndex, c2.RowIndex);
            int max_c = Math.Max(c1.ColumnIndex, c2.ColumnIndex);
            for(int i = min_c; i <= max_c; i++) {
                for(int j = min_r; j <= max_r; j++) {
                    TableOwner.SelectedCells.Add(new TableCell(i, j));
                }
            }
            Invalidate();
        }

        /// <summary>
        /// Always raises the selection-changed event, even when the selection did not change, then
        /// repaints.
        /// </summary>
        void EndCellsSelection() {
            IsSelectingCells = false;
            (TableOwner as TileItem).RaiseTableSelectedChanged();
            Invalidate();
        }

        /// <summary>
        /// Sets each star column's Value to the pixel width of its laid-out column in the item's
        /// view info.
        /// </summary>
        void ConvertStarColumns() {
            TileItemViewInfo info = (TableOwner as TileItem).ItemInfo;
            IEnumerable<TableColumnDefinition> cols = TableOwner.Columns.Where(x => x.Length.Type == TableDefinitionLengthType.Star);
            foreach(TableColumnDefinition col in cols) {
                TableColumnInfo colInfo = info.ColumnDefInfos[col];
                col.Length.Value = colInfo.Bounds.Width;
            }
        }
        /// <summary>
        /// Sets each star row's Value to the pixel height of its laid-out row in the item's view
        /// info.
        /// </summary>
        void ConvertStarRows() {
            TileItemViewInfo info = (TableOwner as TileItem).ItemInfo;
            IEnumerable<TableRowDefinition> rows = TableOwner.Rows.Where(x => x.Length.Type == TableDefinitionLengthType.Star);
            foreach(TableRowDefinition row in rows) {
                TableRowInfo rowInfo = info.RowDefInfos[row];
                row.Length.Value = rowInfo.Bounds.Height;
            }
        }
    }
}
