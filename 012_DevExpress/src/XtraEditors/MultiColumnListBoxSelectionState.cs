/*
 * Turns mouse, keyboard and row-deletion events of a multi-column list box popup into changes of
 * the owner's selected, focused, hot and top row indexes, and into column sorting or auto-search
 * on header clicks. AttachHandlerOn hands out one delegate per event type, and the handlers read
 * the press and hit info kept by the base state. A row press only marks a selection as pending;
 * mouse up applies it, unless a drag in mouse move has already extended the selection, in which
 * case the click step is skipped. Deletions started here run inside a counted context, so adapter
 * delete events are forwarded to the owner, and selection indexes are shifted, only for those
 * deletions.
 */
namespace DevExpress.XtraEditors {
    using DevExpress.Data;
    using DevExpress.Utils;
    using DevExpress.Utils.Controls;
    using DevExpress.XtraEditors.Controls;
    using DevExpress.XtraEditors.ListControls;
    using DevExpress.XtraEditors.Popup;
    using System;
    using System.Collections.Generic;
    using System.Drawing;
    using System.Linq;
    using System.Windows.Forms;

    internal class MultiColumnListBoxSelectionState : MultiColumnListBoxHandlerState {
        /// <summary>
        /// Subscribes to the data adapter's delete events; Dispose removes the same handlers, so an
        /// undisposed instance keeps receiving them.
        /// </summary>
        public MultiColumnListBoxSelectionState(MultiColumnListBoxHandler handler) : base(handler) {
            DataAdapter.RowDeleting += ProcessRowDeleting;
            DataAdapter.RowDeleted += ProcessRowDeleted;
        }

        public override void Dispose() {
            DataAdapter.RowDeleting -= ProcessRowDeleting;
            DataAdapter.RowDeleted -= ProcessRowDeleted;
            base.Dispose();
        }

        /// <summary>
        /// A counter rather than a flag, so nested DeleteRowContext scopes keep this true until the
        /// outermost one is disposed.
        /// </summary>
        public bool InDeleteRowProcess => inDeleteRowProcess > 0;

        public Keys ModifierKeys => Control.ModifierKeys;

        public MultiColumnListBoxViewInfo ViewInfo => Owner.ViewInfo;

        public ILookUpDataFilter Filter => Owner.Filter;

        public LookUpListDataAdapter DataAdapter => Owner.Properties.DataAdapter;

        public HeaderClickMode HeaderClickMode => Owner.Properties.HeaderClickMode;

        /// <summary>
        /// Uses exact equality on the modifiers, so it is true only when Control alone is held
        /// (Ctrl+Shift gives false); it gates Ctrl+A.
        /// </summary>
        public bool MultiSelectionMode =>
            Owner.MultiSelectionMode && ModifierKeys == Keys.Control;

        public bool RowDeletionAllowed => Owner.RowDeletionAllowed;

        public int AutoSearchHeaderIndex {
            get => Owner.ViewInfo.AutoSearchHeaderIndex;
            set => Owner.ViewInfo.AutoSearchHeaderIndex = value;
        }

        public object SelectedItem {
            get => Owner.SelectedItem;
            set => Owner.SelectedItem = value;
        }

        public int SelectedItemIndex {
            get => Owner.SelectedItemIndex;
            set => Owner.SelectedItemIndex = value;
        }

        public object[] SelectedItems {
            get => Owner.SelectedItems;
            set => Owner.SelectedItems = value;
        }

        public int[] SelectedItemIndexes {
            get => Owner.SelectedItemIndexes;
            set => Owner.SelectedItemIndexes = value;
        }

        public int HotItemIndex {
            get => Owner.HotItemIndex;
            set => Owner.HotItemIndex = value;
        }

        public int FocusedItemIndex {
            get => Owner.FocusedItemIndex;
            set => Owner.FocusedItemIndex = value;
        }

        public int TopIndex {
            get => Owner.TopIndex;
            set => Owner.TopIndex = value;
        }

        public bool ShiftPressed => ModifierKeys.HasFlag(Keys.Shift);

        public bool ControlPressed => ModifierKeys.HasFlag(Keys.Control);

        public bool RowPressed => PressInfo.HitType == LookUpPopupHitType.Row;

        public bool RowHovered => HitInfo.HitType == LookUpPopupHitType.Row;

        public bool HeaderPressed => PressInfo.HitType == LookUpPopupHitType.Header;

        public bool AllowMultiSelect => Owner.MultiSelectionMode;

        public bool SelectionProcessing { get; set; }

        /// <summary>
        /// Shares the SelectionProcessing backing value but reports it only when the owner allows
        /// multi-selection.
        /// </summary>
        public bool MultiSelectionProcessing {
            get => AllowMultiSelect && SelectionProcessing;
            private set => SelectionProcessing = value;
        }

        /// <summary>
        /// Becomes true once a drag has spread the selection over more than the pressed row;
        /// ProcessSelection reads it to skip the click selection and then resets it.
        /// </summary>
        public bool MouseMultiSelectionProcessing {
            get => MultiSelectionProcessing && mouseMultiSelectionProcessingCore;
            private set => mouseMultiSelectionProcessingCore = value;
        }

        int inDeleteRowProcess;
        bool mouseMultiSelectionProcessingCore;
        /// <summary>
        /// Set by a Control-click on a row; the next Shift or arrow selection first collapses the
        /// selection to the focused row.
        /// </summary>
        bool clearAfterControlKeySelection;

        /// <summary>
        /// Any other event type gets a null handler.
        /// </summary>
        protected override EventHandler AttachHandlerOn(EventType eventType) {
            if(eventType == EventType.MouseDoubleClick)
                return (_, ea) => ProcessMouseDoubleClick(ea as MouseEventArgs);
            if(eventType == EventType.MouseDown)
                return (_, ea) => ProcessMouseDown(ea as MouseEventArgs);
            if(eventType == EventType.MouseUp)
                return (_, ea) => ProcessMouseUp(ea as MouseEventArgs);
            if(eventType == EventType.MouseMove)
                return (_, ea) => ProcessMouseMove(ea as MouseEventArgs);
            if(eventType == EventType.MouseLeave)
                return (_, ea) => ProcessMouseLeave();
            if(eventType == EventType.KeyDown)
                return (_, ea) => ProcessKeyDown(ea as KeyEventArgs);
            if(eventType == EventType.MouseWheel)
                return (_, ea) => ProcessMouseWheel(ea as MouseEventArgs);

            return null;
        }

        void ProcessRowDeleted(object sender, RowDeletedEventArgs e) {
            if(!InDeleteRowProcess)
                return;

            // Drops the deleted row and moves later rows up by one, e.g. selection {1,3,5} with
            // row 3 deleted becomes {1,4}; Except also removes duplicate indexes.
            if(SelectedItemIndexes != null) {
                SelectedItemIndexes = SelectedItemIndexes
                    .Except(new[] { e.RowHandle })
                    .Select(i => i > e.RowHandle ? i - 1 : i)
                    .ToArray();
            }

            Owner.RaiseRowDeleted(e);
        }

        /// <summary>
        /// Owner events are raised only for deletions made inside a DeleteRowContext, not for
        /// deletions the adapter performs for other callers.
        /// </summary>
        void ProcessRowDeleting(object sender, RowDeletingEventArgs e) {
            if(!InDeleteRowProcess)
                return;

            Owner.RaiseRowDeleting(e);
        }

        void ProcessMouseWheel(MouseEventArgs e) {
            // Sync runs in finally, so the Handled state is written back on the early return too.
            DXMouseEventArgs me = DXMouseEventArgs.GetMouseArgs(e);
            try {
                if(me.Handled || !Owner.Properties.AllowMouseWheel) return;
                me.Handled = true;
                // A positive delta moves the view up by the system's wheel scroll-line setting, a
                // negative one moves it down by the same amount.
                Owner.TopIndex +=
                me.Delta > 0 ?
                -SystemInformation.MouseWheelScrollLines :
                SystemInformation.MouseWheelScrollLines;
            } finally {
                me.Sync();
            }
        }

        void ProcessMouseDoubleClick(MouseEventArgs e) {
            if(!e.Button.HasFlag(MouseButtons.Left))
                return;

            if(RowPressed) {
                // The pressed row is selected before the double-click event is raised, so handlers
                // see it as the selection.
                ProcessSelection();
                Owner.RaiseItemDoubleClick();
            }
        }

        void ProcessMouseDown(MouseEventArgs e) {
            // A row press only marks the selection as pending; ProcessMouseUp applies it.
            if(RowPressed) {
                SelectionProcessing = true;
                if(ControlPressed)
                    clearAfterControlKeySelection = true;
            }

            if(!HeaderPressed) return;
            if(!Owner.CanSearchInPopup || HeaderClickMode != HeaderClickMode.AutoSearch) return;

            // In AutoSearch mode the search column switches on mouse down, while sorting in
            // Default mode waits for mouse up.
            AutoSearchHeaderIndex = PressInfo.Index;
            Owner.LayoutChanged();
        }

        void ProcessMouseUp(MouseEventArgs e) {
            if(SelectionProcessing) {
                ProcessSelection();
                SelectionProcessing = false;
            }

            if(HeaderPressed) OnHeaderClick(e);
        }

        void ProcessMouseMove(MouseEventArgs e) {
            if(!MultiSelectionProcessing) return;

            // A fixed X of 10 makes the hit test depend only on the row under the pointer's Y
            // position.
            Point point = new Point(10, e.Y);
            LastHotInfo = ViewInfo.GetHitTest(point);

            // Until the pointer leaves the pressed row, nothing changes, so a click with a little
            // movement still counts as a plain click.
            if(!MouseMultiSelectionProcessing && LastHotInfo.Index == PressInfo.Index)
                return;

            // An Unknown hit means the pointer is off the rows; each move event scrolls one row,
            // down when Y is positive and up otherwise.
            if(LastHotInfo.HitType == LookUpPopupHitType.Unknown) {
                int offset = e.Y > 0 ? 1 : -1;

                TopIndex += offset;
                // The focused row moves and is appended to the selection only when it is strictly
                // inside the first and last row.
                if(FocusedItemIndex > 0 && FocusedItemIndex < ViewInfo.Filter.RowCount - 1) {
                    FocusedItemIndex += offset;
                    SelectedItemIndexes = SelectedItemIndexes
                        .Concat(new[] { FocusedItemIndex }).ToArray();
                }
                return;
            }

            // Selects the inclusive range between the pressed and hovered rows, e.g. press 2 and
            // hover 5 gives {2,3,4,5}, hover 0 gives {0,1,2}.
            SelectedItemIndexes = GetIndexesRange(PressInfo.Index, LastHotInfo.Index);
            FocusedItemIndex = LastHotInfo.Index;
            MouseMultiSelectionProcessing = true;
        }

        void ProcessMouseLeave() {
            HotItemIndex = -1;
        }

        void ProcessKeyDown(KeyEventArgs e) {
            switch(e.KeyCode) {
                case Keys.Up:
                    SelectRowOnKeyDown(-1);
                    break;
                case Keys.Down:
                    SelectRowOnKeyDown(1);
                    break;
                case Keys.PageUp:
                    SelectPage(-1);
                    break;
                case Keys.PageDown:
                    SelectPage(1);
                    break;
                case Keys.Home:
                    SelectRow(0);
                    break;
                case Keys.End:
                    SelectRow(Filter.RowCount - 1);
                    break;
                case Keys.A:
                    if(MultiSelectionMode)
                        SelectAll();
                    break;
                case Keys.Delete:
                    if(RowDeletionAllowed)
                        RemoveSelectedRows();
                    break;
            }
        }

        void SelectPage(int offset) {
            int pageSize = ViewInfo.VisibleRowCount;
            // Moves by one row less than a page, e.g. 10 visible rows, focus 15 and top 12: offset
            // 9, position on page 3, and 3+9 >= 10 scrolls the top to 21; with 30 rows, row 24 is
            // selected.
            int totalOffset = offset * (pageSize - 1);
            int currentIndexOfPage = FocusedItemIndex - ViewInfo.TopIndex;

            if(currentIndexOfPage + totalOffset >= pageSize || currentIndexOfPage + totalOffset < 0) {
                ViewInfo.TopIndex = Math.Max(0, Math.Min(ViewInfo.Filter.RowCount - 1, ViewInfo.TopIndex + totalOffset));
            }

            int selectIndex = Math.Max(0, Math.Min(FocusedItemIndex + totalOffset, ViewInfo.Filter.RowCount - 1));

            if(AllowMultiSelect && ShiftPressed) {
                SelectedItemIndexes = ProcessShiftSelection(selectIndex);
            } else {
                SelectedItemIndex = selectIndex;
            }

            FocusedItemIndex = selectIndex;
        }

        void SelectRow(int index) {
            bool shiftPressed = AllowMultiSelect && ShiftPressed;
            // If the target row is not visible, it becomes the top row.
            if(!ViewInfo.GetVisibleRowByIndex(index))
                TopIndex = index;

            // With Shift and multi-select, the range runs from the focused row to the target;
            // otherwise only the target is selected.
            SelectedItemIndexes = shiftPressed ? ProcessShiftSelection(index) : new int[] { index };
            FocusedItemIndex = index;
        }

        void RemoveSelectedRows() {
            if(SelectedItemIndexes.Length == 0)
                return;

            using(new DeleteRowContext(this)) {
                // The indexes are read before deleting because ProcessRowDeleted rewrites
                // SelectedItemIndexes during DeleteRows.
                int[] indexes = SelectedItemIndexes;
                DataAdapter.DeleteRows(indexes);
                // Focus goes to the lowest deleted index; if no selection remains afterwards, the
                // row now at that index is selected.
                FocusedItemIndex = indexes.Min();
                if(SelectedItemIndexes == null || SelectedItemIndexes.Length == 0)
                    SelectedItemIndex = FocusedItemIndex;
            }
            // Repaints after the context is disposed, once the delete counter has been restored.
            Owner.Invalidate();
        }

        void OnHeaderClick(MouseEventArgs e) {
            // A header click counts only when released on the header that was pressed and within
            // the system drag rectangle; any larger movement is treated as a drag.
            if(HitInfo.HitType == PressInfo.HitType && HitInfo.Index == PressInfo.Index) {
                if(Math.Abs(HitInfo.Point.X - PressInfo.Point.X) < SystemInformation.DragSize.Width) {
                    if(Math.Abs(HitInfo.Point.Y - PressInfo.Point.Y) < SystemInformation.DragSize.Height) {
                        OnClickHeader(e, HitInfo.Index);
                    }
                }
            }
        }

        void ProcessSelection() {
            if(MouseMultiSelectionProcessing) {
                MouseMultiSelectionProcessing = false;
                return;
            }

            int[] selectedIndexes = EmptyArray<int>.Instance;

            // When both Shift and Control are held, the Control result wins because it is computed
            // last.
            if(MultiSelectionProcessing && RowPressed) {
                if(ShiftPressed)
                    selectedIndexes = ProcessShiftSelection();
                if(ControlPressed)
                    selectedIndexes = ProcessControlSelection();
            }

            // A Control multi-selection keeps its result even when empty (toggling off the last
            // selected row leaves nothing selected); in every other case an empty result falls
            // back to the pressed row alone.
            SelectedItemIndexes = (MultiSelectionProcessing && ControlPressed) ||
                selectedIndexes.Length != 0 ? selectedIndexes : new[] { PressInfo.Index };
            FocusedItemIndex = PressInfo.Index;
        }

        int[] ProcessControlSelection() {
            int index = PressInfo.Index;

            // Toggles the pressed row in or out of the current selection.
            return SelectedItemIndexes.Contains(index) ?
                SelectedItemIndexes.Except(new[] { index }).ToArray() :
                SelectedItemIndexes.Concat(new[] { index }).ToArray();
        }

        /// <summary>
        /// An endIndex of -1 means the pressed row. A range that does not touch the current
        /// selection is added and sorted; otherwise the range is rebuilt from the selection end
        /// opposite the focused row, e.g. selection {3,4,5}, focus 5, Shift to 2: the first item 3
        /// is not the focus, so the result is range(3,2) = {2,3}.
        /// </summary>
        int[] ProcessShiftSelection(int endIndex = -1) {
            ResetSelectionAfterControlKeySelection();

            int[] newIndexes = null;

            int startIndex = FocusedItemIndex;
            if(endIndex == -1)
                endIndex = PressInfo.Index;

            int[] additionIndexes = GetIndexesRange(startIndex, endIndex);
            if(SelectedItemIndexes.All(x => !additionIndexes.Contains(x))) {
                newIndexes = SelectedItemIndexes.Concat(additionIndexes).OrderBy(x => x).ToArray();
            } else {
                startIndex = SelectedItemIndexes.FirstOrDefault() == FocusedItemIndex ? SelectedItemIndexes.LastOrDefault() : SelectedItemIndexes.FirstOrDefault();
                newIndexes = GetIndexesRange(startIndex, endIndex);
            }
            return newIndexes;
        }

        int[] GetIndexesRange(int startIndex, int endIndex) {
            // Inclusive in either direction, e.g. (5,2) gives {2,3,4,5} and (4,4) gives {4}.
            return Enumerable.Range(
                Math.Min(startIndex, endIndex),
                Math.Abs(endIndex - startIndex) + 1).ToArray();
        }

        /// <summary>
        /// Runs at most once after each Control-click, because it clears its flag.
        /// </summary>
        void ResetSelectionAfterControlKeySelection() {
            if(clearAfterControlKeySelection) {
                SelectedItemIndex = FocusedItemIndex;
                clearAfterControlKeySelection = false;
            }
        }

        void SelectAll() {
            SelectedItemIndexes = Enumerable.Range(0, Owner.Filter.RowCount).ToArray();
        }

        /// <summary>
        /// Moves past the first or last row are ignored; otherwise focus moves one row and the view
        /// scrolls one row if the new row is off screen.
        /// </summary>
        void SelectRowOnKeyDown(int offset) {
            ResetSelectionAfterControlKeySelection();

            int selectIndex = FocusedItemIndex + offset;

            if(!CheckNewSelectItemIndex(selectIndex))
                return;

            FocusedItemIndex += offset;
            if(!ViewInfo.GetVisibleRowByIndex(selectIndex))
                TopIndex += offset;

            bool multiSelecMode = AllowMultiSelect && ShiftPressed;

            // If the new row is already selected (moving back inside an extended selection), Shift
            // toggles the row just left, and without Shift the selection collapses to the new
            // focused row; otherwise the new row is added with Shift or selected alone.
            if(SelectedItemIndexes.Contains(selectIndex)) {
                RemoveFromSelection(FocusedItemIndex - offset, multiSelecMode);
            } else {
                SetSelectedItemIndex(selectIndex, multiSelecMode, true);
            }
        }

        void RemoveFromSelection(int index, bool multiSelecMode) {
            if(multiSelecMode) {
                IEnumerable<int> values = SelectedItemIndexes.Contains(index) ?
                    SelectedItemIndexes.Except(new int[] { index }) :
                    SelectedItemIndexes.Concat(new int[] { index });
                SelectedItemIndexes = values.ToArray();
            } else {
                SelectedItemIndex = FocusedItemIndex;
            }
        }

        void SetSelectedItemIndex(int index, bool multiSelecMode, bool keyboardSelection = false) {
            if(multiSelecMode) {
                IEnumerable<int> values = SelectedItemIndexes.Contains(index) ?
                    SelectedItemIndexes.Except(new int[] { index }) :
                    SelectedItemIndexes.Concat(new int[] { index });
                SelectedItemIndexes = values.ToArray();
            } else {
                SelectedItemIndex = index;
            }
            FocusedItemIndex = index;
        }

        bool CheckNewSelectItemIndex(int selectIndex) {
            return selectIndex >= 0 && selectIndex <= (Filter.RowCount - 1);
        }

        void OnClickHeader(MouseEventArgs e, int headerIndex) {
            // Sorting applies only in Default header click mode.
            if(HeaderClickMode != HeaderClickMode.Default) return;

            LookUpColumnHeaderObjectInfoArgs headerInfo = ViewInfo.GetHeaderInfo(headerIndex);
            LookUpColumnPopupSaveInfo saveInfo = ViewInfo.GetColumnSaveInfo(headerInfo.Column);
            
            // A Control-click on a header other than the current sort header does nothing; on the
            // sort header it clears the sort.
            if(ControlPressed && ViewInfo.SortHeaderIndex != headerIndex)
                return;

            if(!DataAdapter.CanSortColumn(headerInfo.Column)) return;

            ColumnSortOrder nextSortOrder = GetNextSortOrderOnMouseClick(saveInfo.SortOrder, headerIndex);
            // Skips re-sorting when neither the order nor the sort header would change.
            if(nextSortOrder == saveInfo.SortOrder && ViewInfo.SortHeaderIndex == headerIndex)
                return;

            saveInfo.SortOrder = nextSortOrder;
            headerInfo.Column.SortOrder = nextSortOrder;
            ViewInfo.SortHeaderIndex = headerIndex;

            DataAdapter.SortByColumn(headerInfo.Column);
            // Sorting moves rows, so the owner recomputes which indexes are selected before the
            // layout is refreshed.
            UpdateSelection();
            Owner.LayoutChanged();
        }

        ColumnSortOrder GetNextSortOrderOnMouseClick(ColumnSortOrder sortOrder, int headerIndex) {
            // A header that already has an order but is not the sort header keeps that order, so
            // clicking it only makes it the sort column; otherwise None and Descending go to
            // Ascending, and Ascending goes to Descending.
            if(ControlPressed)
                return ColumnSortOrder.None;

            if(sortOrder != ColumnSortOrder.None && headerIndex != ViewInfo.SortHeaderIndex)
                return sortOrder;

            ColumnSortOrder newOrder = ColumnSortOrder.None;

            switch(sortOrder) {
                case ColumnSortOrder.None:
                case ColumnSortOrder.Descending:
                    newOrder = ColumnSortOrder.Ascending;
                    break;
                case ColumnSortOrder.Ascending:
                    newOrder = ColumnSortOrder.Descending;
                    break;
            }
            return newOrder;
        }

        void UpdateSelection() {
            SelectedItemIndexes = Owner.GetNewSelectedItemIndexes();
        }

        /// <summary>
        /// Raises the owner's delete counter on creation and lowers it on Dispose; used in a using
        /// block, so the count is restored even if DeleteRows throws.
        /// </summary>
        struct DeleteRowContext : IDisposable {
            MultiColumnListBoxSelectionState ownerCore;
            public DeleteRowContext(MultiColumnListBoxSelectionState owner) {
                this.ownerCore = owner;
                ownerCore.inDeleteRowProcess++;
            }

            public void Dispose() {
                ownerCore.inDeleteRowProcess--;
            }
        }
    }
}
