// Stand-in for the DevExpress library: DevExpress.XtraGrid.GridControl.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraGrid.Views.Grid;

namespace DevExpress.XtraGrid
{
    /// <summary>
    /// Draws the rows of its DataSource in the visible columns of its main view (a header line, then
    /// one line a row, an expanded master row's detail rows under it) and keeps the view's focused row: a
    /// click or the arrow keys move it. It has no child controls, but a text box while a cell is edited
    /// and the find panel while it is open.
    /// </summary>
    public class GridControl : DevExpress.XtraEditors.Container.EditorContainer, ISupportInitialize
    {
        /// <summary>The handle of no row (as the view returns when a search finds none).</summary>
        public const int InvalidRowHandle = int.MinValue;
        public const int NewItemRowHandle = int.MinValue + 1;
        /// <summary>The bar manager or ribbon that gives the grid's menus their look; kept only.</summary>
        public object MenuManager { get; set; }
        BaseView mainView;
        object dataSource;
        int topRow;
        DevExpress.XtraEditors.BaseEdit editor;
        GridColumn editColumn;
        int editRow;

        public GridControl()
        {
            Views = new ViewRepositoryCollection();
            DoubleBuffered = true;
            SetStyle(ControlStyles.Selectable, true);
            BackColor = SystemColors.Window;
        }

        public ViewRepositoryCollection Views { get; private set; }
        public ViewRepositoryCollection ViewCollection { get { return Views; } }
        public RepositoryItemList RepositoryItems { get; } = new RepositoryItemList();
        public DevExpress.XtraEditors.ControlNavigator EmbeddedNavigator { get; } = new DevExpress.XtraEditors.ControlNavigator();
        public bool UseEmbeddedNavigator { get; set; }
        public DevExpress.Utils.DefaultBoolean UseDirectXPaint { get; set; }
        public bool ShowOnlyPredefinedDetails { get; set; }
        public GridLevelTree LevelTree { get; } = new GridLevelTree();
        public event KeyEventHandler ProcessGridKey;
        public void BeginInit() { }
        public void EndInit() { RefreshView(); }
        public class RepositoryItemList : List<DevExpress.XtraEditors.Repository.RepositoryItem> { public void AddRange(DevExpress.XtraEditors.Repository.RepositoryItem[] items) { base.AddRange(items); } }

        public BaseView MainView
        {
            get { if (mainView == null) MainView = new GridView(); return mainView; }
            set
            {
                mainView = value;
                if (value == null) return;
                value.GridControl = this;
                if (!Views.Contains(value)) Views.Insert(0, value);
                if (dataSource != null) value.OnDataSourceChanged();
                RefreshView();
            }
        }
        public BaseView DefaultView { get { return MainView; } }
        public ColumnView FocusedView { get { return MainView as ColumnView; } }

        /// <summary>Rows to show; a view without columns gets one for every field.</summary>
        public object DataSource
        {
            get { return dataSource; }
            set
            {
                dataSource = value;
                var view = MainView as ColumnView;
                if (view != null && view.Columns.Count == 0 && value != null) view.PopulateColumns(value);
                if (mainView != null) mainView.OnDataSourceChanged();
                RefreshView();
            }
        }

        ColumnView View { get { return mainView as ColumnView; } }
        int RowHeight { get { return Font.Height + 6; } }
        /// <summary>The data row under a client point, or InvalidRowHandle (header or empty space).</summary>
        internal int RowAt(Point pt) { pt.Y -= FindPanelHeight; if (pt.Y < RowHeight || View == null) return InvalidRowHandle; var line = Lines().ElementAt(pt.Y / RowHeight - 1); return line.detail == null && line.row < View.RowCount ? line.row : InvalidRowHandle; }
        /// <summary>The visible column under a client x, or null.</summary>
        internal GridColumn ColumnAt(int x)
        {
            if (View == null) return null;
            x += ScrollX;
            foreach (var c in View.VisibleColumns) { if (x < c.Width) return c; x -= c.Width; }
            return null;
        }
        int VisibleRowCount { get { return Math.Max(1, (ClientSize.Height - FindPanelHeight - RowHeight - (hScroll != null && hScroll.Visible ? hScroll.Height : 0)) / RowHeight); } }
        // Columns wider than the grid: a scroll bar at the bottom moves them sideways.
        HScrollBar hScroll;
        int ScrollX { get { return hScroll != null && hScroll.Visible ? hScroll.Value : 0; } }
        void UpdateHScroll(int columnsWidth)
        {
            if (columnsWidth <= ClientSize.Width && hScroll == null) return;
            if (hScroll == null)
            {
                hScroll = new HScrollBar { Dock = DockStyle.Bottom };
                hScroll.ValueChanged += (s, e) => { CloseEditor(); Invalidate(); };
                Controls.Add(hScroll);
            }
            hScroll.Visible = columnsWidth > ClientSize.Width;
            hScroll.LargeChange = Math.Max(1, ClientSize.Width);
            hScroll.Maximum = Math.Max(0, columnsWidth - 1);
            hScroll.Value = Math.Min(hScroll.Value, Math.Max(0, columnsWidth - ClientSize.Width));
        }

        internal void RefreshView() { Invalidate(); }
        internal void RefreshData() { Invalidate(); }
        internal void FocusRow(int rowHandle)
        {
            if (rowHandle < topRow) topRow = Math.Max(0, rowHandle);
            else if (rowHandle >= topRow + VisibleRowCount) topRow = rowHandle - VisibleRowCount + 1;
            Invalidate();
        }
        internal void ClearSelection() { Invalidate(); }
        public void RefreshDataSource() { RefreshView(); }
        public void ForceInitialize() { if (mainView != null) mainView.OnDataSourceChanged(); RefreshView(); }
        public void BeginUpdate() { if (mainView != null) mainView.BeginUpdate(); }
        public void EndUpdate() { if (mainView != null) mainView.EndUpdate(); }

        internal Rectangle CellBounds(int rowHandle, GridColumn column)
        {
            var view = EditView;
            int x = view == View ? 0 : DetailIndent;
            foreach (var c in view.VisibleColumns) { if (c == column) break; x += c.Width; }
            int line = Lines().Take(VisibleRowCount).TakeWhile(l => view == View ? l.detail != null || l.row != rowHandle : l.detail != view || l.detailRow != rowHandle).Count();
            return new Rectangle(x - ScrollX, FindPanelHeight + (line + 1) * RowHeight, column.Width, RowHeight);
        }

        // Detail views: an expanded master row is followed by its detail view's header line and rows, indented.
        const int DetailIndent = 16;
        /// <summary>The lines from the top row on: a row of the view (detail null), or the header (detailRow -1) or a row of the
        /// detail view under its master row; past the last row, the handles that would follow.</summary>
        IEnumerable<(int row, GridView detail, int detailRow)> Lines()
        {
            for (int row = topRow; ; row++)
            {
                yield return (row, null, 0);
                var detail = (View as GridView)?.ExpandedDetail(row);
                if (detail != null) for (int d = -1; d < detail.RowCount; d++) yield return (row, detail, d);
            }
        }
        /// <summary>Draws a detail view's header line (detailRow -1) or one of its rows.</summary>
        void DrawDetailLine(Graphics g, GridView detail, int detailRow, int y)
        {
            var flags = TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis;
            if (detailRow >= 0 && detailRow == detail.FocusedRowHandle) g.FillRectangle(SystemBrushes.ControlLight, DetailIndent, y, detail.VisibleColumns.Sum(c => c.Width), RowHeight);
            int x = DetailIndent;
            foreach (var c in detail.VisibleColumns)
            {
                var r = new Rectangle(x, y, c.Width, RowHeight);
                var check = detailRow < 0 ? null : CheckItem(detail, detailRow, c);
                if (detailRow < 0) { g.FillRectangle(SystemBrushes.Control, r); g.DrawRectangle(SystemPens.ControlDark, r); TextRenderer.DrawText(g, c.GetCaption(), Font, r, ForeColor, flags); }
                else if (check != null) { int side = Math.Min(13, RowHeight - 4); ControlPaint.DrawCheckBox(g, new Rectangle(r.X + (r.Width - side) / 2, r.Y + (r.Height - side) / 2, side, side), IsChecked(detail.GetRowCellValue(detailRow, c), check) ? ButtonState.Checked | ButtonState.Flat : ButtonState.Flat); }
                else TextRenderer.DrawText(g, detail.GetRowCellDisplayText(detailRow, c), Font, r, ForeColor, flags);
                x += c.Width;
            }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            var view = View;
            if (view is DevExpress.XtraGrid.Views.Tile.TileView tiles && tiles.IsKanban) { tiles.DrawKanban(e.Graphics); return; }
            if (view == null) return;
            var g = e.Graphics;
            var cols = view.VisibleColumns;
            UpdateHScroll(cols.Sum(c => c.Width));
            g.TranslateTransform(-ScrollX, FindPanelHeight);
            int x = 0;
            foreach (var c in cols)
            {
                var r = new Rectangle(x, 0, c.Width, RowHeight);
                g.FillRectangle(SystemBrushes.Control, r);
                g.DrawRectangle(SystemPens.ControlDark, r);
                TextRenderer.DrawText(g, c.GetCaption(), Font, r, ForeColor, TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
                x += c.Width;
            }
            int line = 0;
            foreach (var (row, detail, detailRow) in Lines().Take(VisibleRowCount))
            {
                int y = ++line * RowHeight;
                if (detail != null) { DrawDetailLine(g, detail, detailRow, y); continue; }
                if (row >= view.RowCount) break;
                bool focused = row == view.FocusedRowHandle;
                if (focused) g.FillRectangle(SystemBrushes.Highlight, 0, y, x, RowHeight);
                int cx = 0;
                var rowStyle = (view as GridView)?.RaiseRowStyle(row);
                foreach (var c in cols)
                {
                    var r = new Rectangle(cx, y, c.Width, RowHeight);
                    var style = (view as GridView)?.RaiseRowCellStyle(row, c, rowStyle);
                    if (!focused && style != null && !style.BackColor.IsEmpty) using (var b = new SolidBrush(style.BackColor)) g.FillRectangle(b, r);
                    var check = CheckItem(view, row, c);
                    if (check != null)
                    {
                        int side = Math.Min(13, RowHeight - 4);
                        ControlPaint.DrawCheckBox(g, new Rectangle(r.X + (r.Width - side) / 2, r.Y + (r.Height - side) / 2, side, side), IsChecked(view.GetRowCellValue(row, c), check) ? ButtonState.Checked | ButtonState.Flat : ButtonState.Flat);
                        cx += c.Width;
                        continue;
                    }
                    string text = view.GetRowCellDisplayText(row, c);
                    var flags = TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis |
                        (c.AppearanceCell.TextOptions.HAlignment == DevExpress.Utils.HorzAlignment.Far ? TextFormatFlags.Right : TextFormatFlags.Left);
                    using (var font = style == null || style.FontStyleDelta == FontStyle.Regular ? null : new Font(Font, Font.Style | style.FontStyleDelta))
                        TextRenderer.DrawText(g, text, font ?? Font, r, focused ? SystemColors.HighlightText : style != null && !style.ForeColor.IsEmpty ? style.ForeColor : ForeColor, flags);
                    if (c.ShowButtonMode == ShowButtonModeEnum.ShowAlways && c.ColumnEdit is DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit buttons)
                        foreach (var b in DevExpress.XtraEditors.ViewInfo.ButtonEditViewInfo.ButtonBounds(buttons, r.Size)) ControlPaint.DrawButton(g, r.X + b.X, r.Y, b.Width, b.Height, ButtonState.Normal);
                    cx += c.Width;
                }
                if (IsMasterRow(row)) DrawExpandButton(g, y, ((GridView)view).GetMasterRowExpanded(row));
            }
        }
        /// <summary>Whether a row of the main view has detail rows to show (its table has a child relation).</summary>
        bool IsMasterRow(int row) { return View is GridView g && g.OptionsDetail.EnableMasterViewMode && g.GetRelationCount(row) > 0; }
        /// <summary>The button at a master row's left: a plus to show its detail rows, a minus to hide them.</summary>
        void DrawExpandButton(Graphics g, int y, bool expanded)
        {
            var b = new Rectangle(3, y + (RowHeight - 9) / 2, 8, 8);
            g.FillRectangle(SystemBrushes.Window, b);
            g.DrawRectangle(SystemPens.ControlDark, b);
            g.DrawLine(SystemPens.ControlText, b.X + 2, b.Y + 4, b.X + 6, b.Y + 4);
            if (!expanded) g.DrawLine(SystemPens.ControlText, b.X + 4, b.Y + 2, b.X + 4, b.Y + 6);
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            Focus();
            var view = View;
            if (view == null) return;
            view.RaiseMouseDown(DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e));
            if (FindPanelHeight > 0) e = new MouseEventArgs(e.Button, e.Clicks, e.X, e.Y - FindPanelHeight, e.Delta);
            if (e.Y < RowHeight)
            {
                var gridView = view as GridView;
                if (e.Button != MouseButtons.Right || gridView == null) return;
                var menu = gridView.RaiseColumnMenu(ColumnAt(e.X));
                if (menu != null) menu.ShowPopup(this, e.Location);
                return;
            }
            var line = Lines().ElementAt(e.Y / RowHeight - 1);
            // A click on a detail row focuses its master row and it, and opens the editor of its cell there.
            if (line.detail != null)
            {
                view.SetFocusedRowFromGrid(line.row);
                if (line.detailRow < 0) return;
                line.detail.FocusedRowHandle = line.detailRow;
                int dx = e.X + ScrollX - DetailIndent;
                var dcell = line.detail.VisibleColumns.FirstOrDefault(c => (dx -= c.Width) < 0);
                if (e.Button == MouseButtons.Left && dx < 0 && dcell != null) ShowEditor(line.detail, line.detailRow, dcell);
                Invalidate();
                return;
            }
            int row = line.row;
            // The line below the last row of an editable view with a new item row at the bottom adds a row there.
            if (row == view.RowCount && view is GridView nv && nv.OptionsView.NewItemRowPosition == NewItemRowPosition.Bottom && nv.Editable) nv.AddNewRow();
            if (row >= view.RowCount) return;
            view.SetFocusedRowFromGrid(row);
            if (e.Button == MouseButtons.Left && e.X + ScrollX < DetailIndent && IsMasterRow(row)) { var master = (GridView)view; master.SetMasterRowExpanded(row, !master.GetMasterRowExpanded(row)); return; }
            if (!(view is GridView gv)) return;
            // With multi-select a click selects the row alone, a Ctrl+click (or, with check boxes, a click on the row's box, which
            // is the row here) adds it to the selection or takes it out.
            if (e.Button == MouseButtons.Left && gv.OptionsSelection.MultiSelect)
            {
                bool ctrl = (ModifierKeys & Keys.Control) != 0 || gv.OptionsSelection.MultiSelectMode == GridMultiSelectMode.CheckBoxRowSelect;
                if (!ctrl) gv.ClearSelection();
                if (ctrl && gv.IsRowSelected(row)) gv.UnselectRow(row); else gv.SelectRow(row);
            }
            gv.RaiseRowClick(new RowClickEventArgs(e, row));
            var cell = ColumnAt(e.X);
            gv.RaiseRowCellClick(new RowCellClickEventArgs(e, row, cell));
            ShowEditorByMouse(e, row, cell);
        }

        protected override bool IsInputKey(Keys keyData) { return keyData == Keys.Up || keyData == Keys.Down || base.IsInputKey(keyData); }
        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            if (View != null) View.RaiseKeyPress(e);
            if (!e.Handled) base.OnKeyPress(e);
        }
        public event ViewFocusEventHandler FocusedViewChanged;
        /// <summary>Key presses in the cell editor.</summary>
        public event KeyEventHandler EditorKeyDown;
        public event KeyPressEventHandler EditorKeyPress;
        public event EventHandler<ViewOperationEventArgs> ViewRegistered;
        internal void RaiseViewRegistered(BaseView view) { ViewRegistered?.Invoke(this, new ViewOperationEventArgs(view)); }
        protected override void OnKeyDown(KeyEventArgs e)
        {
            ProcessGridKey?.Invoke(this, e);
            if (View != null && !e.Handled) View.RaiseKeyDown(e);
            if (e.Handled) return;
            base.OnKeyDown(e);
            if (View == null) return;
            if (e.KeyData == (Keys.Control | Keys.F) && mainView is GridView find && find.OptionsFind.AllowFindPanel) { find.ShowFindPanel(); findBox.Focus(); return; }
            if (e.KeyCode == Keys.Down) View.MoveBy(1);
            else if (e.KeyCode == Keys.Up) View.MoveBy(-1);
        }

        /// <summary>The grid's and its view's Click and DoubleClick hand on DXMouseEventArgs: the button and point of the click
        /// (one not made by the mouse: where the mouse is).</summary>
        static DevExpress.Utils.DXMouseEventArgs MouseArgs(EventArgs e, Control grid)
        {
            var p = grid.PointToClient(MousePosition);
            return DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e as MouseEventArgs ?? new MouseEventArgs(MouseButtons.None, 0, p.X, p.Y, 0));
        }

        protected override void OnClick(EventArgs e)
        {
            var m = MouseArgs(e, this);
            base.OnClick(m);
            if (mainView != null) mainView.RaiseClick(m);
        }

        protected override void OnDoubleClick(EventArgs e)
        {
            var m = MouseArgs(e, this);
            base.OnDoubleClick(m);
            if (mainView != null) mainView.RaiseDoubleClick(m);
        }

        protected override void OnMouseMove(MouseEventArgs e) { base.OnMouseMove(e); mainView?.RaiseMouseMove(e); }
        protected override void OnKeyUp(KeyEventArgs e) { base.OnKeyUp(e); mainView?.RaiseKeyUp(e); }
        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            if (mainView != null) mainView.RaiseMouseUp(DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e));
        }

        // The find panel: a text box above the header whose text is the view's find text (Escape closes it).
        Panel findPanel;
        TextBox findBox;
        int FindPanelHeight { get { return findPanel != null && findPanel.Visible ? findPanel.Height : 0; } }
        /// <summary>A view whose find panel is always visible shows it from the start.</summary>
        protected override void OnCreateControl() { base.OnCreateControl(); UpdateFindPanel(); }
        /// <summary>Shows the find panel while the grid view has it open, with the view's find text.</summary>
        internal void UpdateFindPanel()
        {
            var view = mainView as GridView;
            bool show = view != null && view.IsFindPanelVisible;
            if (show && findPanel == null)
            {
                findPanel = new Panel { Dock = DockStyle.Top, Height = RowHeight + 8, BackColor = SystemColors.Control };
                findBox = new TextBox { Location = new Point(4, 4), Width = 240, Anchor = AnchorStyles.Left | AnchorStyles.Top };
                findBox.TextChanged += (s, e) => (mainView as GridView)?.ApplyFindFilter(findBox.Text);
                findBox.KeyDown += (s, e) =>
                {
                    if (e.KeyCode == Keys.Escape && mainView is GridView v) { if (v.OptionsFind.ClearFindOnClose) v.ClearFindFilter(); v.HideFindPanel(); Focus(); e.Handled = true; }
                    else if (e.KeyCode == Keys.Down || e.KeyCode == Keys.Enter) { Focus(); e.Handled = true; }
                };
                findPanel.Controls.Add(findBox);
                Controls.Add(findPanel);
            }
            if (findPanel != null)
            {
                findPanel.Visible = show;
                if (show && findBox.Text != view.FindFilterText) findBox.Text = view.FindFilterText;
            }
            Invalidate();
        }

        // Editing: the column's editor (its ColumnEdit's kind, else a text editor) over the cell; its value is written back
        // when the editor closes. A check cell is toggled in place.
        internal bool IsEditing { get { return editor != null; } }
        internal DevExpress.XtraEditors.BaseEdit ActiveEditor { get { return editor; } }
        static readonly DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit boolEdit = new DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit();
        /// <summary>The check editor settings of a check cell: the column's check edit, or a default one for a Boolean field.</summary>
        DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit CheckItem(ColumnView view, int rowHandle, GridColumn column)
        {
            if (column.ColumnEdit != null) return column.ColumnEdit as DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit;
            var pd = view.GetRow(rowHandle) == null ? null : TypeDescriptor.GetProperties(view.GetRow(rowHandle)).Find(column.FieldName, true);
            return pd != null && pd.PropertyType == typeof(bool) ? boolEdit : null;
        }
        bool IsChecked(object value, DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit item) { return Equals(value, item.ValueChecked) || value != null && !(value is DBNull) && Convert.ToString(value) == Convert.ToString(item.ValueChecked); }
        /// <summary>A left click on a data cell of an editable view focuses that column and opens the cell's editor.</summary>
        void ShowEditorByMouse(MouseEventArgs e, int rowHandle, GridColumn column)
        {
            if (e.Button != MouseButtons.Left || column == null || View == null || View.FocusedRowHandle != rowHandle) return;
            View.FocusedColumn = column;
            ShowEditor(rowHandle, column);
        }
        internal void ShowEditor(int rowHandle, GridColumn column) { ShowEditor(View, rowHandle, column); }
        /// <summary>The view whose cell is edited: the main view or a detail view.</summary>
        ColumnView editView;
        ColumnView EditView { get { return editView ?? View; } }
        internal void ShowEditor(ColumnView view, int rowHandle, GridColumn column)
        {
            if (view == null || column == null || !view.IsValidRowHandle(rowHandle) || !column.Visible) return;
            if (!view.Editable || !column.OptionsColumn.AllowEdit || column.OptionsColumn.ReadOnly) return;
            CloseEditor();
            if (view.FocusedColumn != column) view.FocusedColumn = column;
            if (!view.RaiseShowingEditor()) return;
            editView = view; editColumn = column; editRow = rowHandle;
            var check = CheckItem(view, rowHandle, column);
            if (check != null) { ToggleCheck(check); return; }
            editor = column.ColumnEdit?.CreateEditor() as DevExpress.XtraEditors.TextEdit ?? new DevExpress.XtraEditors.TextEdit();
            var edit = (DevExpress.XtraEditors.TextEdit)editor;
            edit.Bounds = CellBounds(rowHandle, column);
            edit.EditValue = view.GetRowCellValue(rowHandle, column);
            edit.IsModified = false;
            edit.EditValueChanging += (s, e) => column.ColumnEdit?.RaiseEditValueChanging(s, e);
            edit.EditValueChanged += (s, e) => { column.ColumnEdit?.RaiseEditValueChanged(s); view.RaiseCellValueChanging(rowHandle, column, edit.EditValue); };
            edit.KeyDown += (s, e) =>
            {
                EditorKeyDown?.Invoke(this, e);
                if (e.Handled) return;
                if (e.KeyCode == Keys.Enter) { CloseEditor(); Focus(); }
                else if (e.KeyCode == Keys.Escape) { edit.IsModified = false; CloseEditor(); Focus(); }
            };
            edit.KeyPress += (s, e) => EditorKeyPress?.Invoke(this, e);
            column.ColumnEdit?.Attach(edit);
            edit.Leave += (s, e) => { if (!(edit is DevExpress.XtraEditors.PopupBaseEdit p && p.IsPopupOpen)) CloseEditor(); };
            Controls.Add(edit);
            edit.Focus();
            edit.SelectAll();
            view.RaiseShownEditor();
        }
        /// <summary>A check cell takes the other of its item's checked and unchecked values, as a click on its box gives it.</summary>
        void ToggleCheck(DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit item)
        {
            object old = EditView.GetRowCellValue(editRow, editColumn);
            object value = IsChecked(old, item) ? item.ValueUnchecked : item.ValueChecked;
            if (Commit(old, value, item)) item.RaiseCheckedChanged(this);
            EditView.RaiseHiddenEditor();
        }
        /// <summary>The editor's value goes to the cell through EditValueChanging of its settings and ValidatingEditor; false when refused.</summary>
        bool Commit(object old, object value, DevExpress.XtraEditors.Repository.RepositoryItem item)
        {
            var changing = new DevExpress.XtraEditors.Controls.ChangingEventArgs(old, value);
            if (item is DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit) { item.RaiseEditValueChanging(this, changing); if (!changing.Cancel) EditView.RaiseCellValueChanging(editRow, editColumn, value); }
            if (changing.Cancel) return false;
            var valid = EditView.RaiseValidatingEditor(changing.NewValue);
            if (!valid.Valid) return false;
            EditView.SetRowCellValue(editRow, editColumn, valid.Value);
            if (item is DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit) item.RaiseEditValueChanged(this);
            return true;
        }
        internal void CloseEditor()
        {
            if (editor == null) return;
            var box = (DevExpress.XtraEditors.TextEdit)editor;
            editor = null;
            // Emptied text is no value in a cell that is not text.
            object value = box.EditValue is string t && t == "" && EditView?.GetRowCellValue(editRow, editColumn) is object o && !(o is string) ? DBNull.Value : box.EditValue ?? DBNull.Value;
            if (EditView != null && box.IsModified) Commit(EditView.GetRowCellValue(editRow, editColumn), value, null);
            Controls.Remove(box);
            box.Dispose();
            EditView?.RaiseHiddenEditor();
        }
    }
}
