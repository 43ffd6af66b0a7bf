// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Base.ColumnView.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Linq;
using System.Xml.Linq;
using DevExpress.Data;
using DevExpress.XtraGrid.Columns;

namespace DevExpress.XtraGrid.Views.Base
{
    /// <summary>A view with columns over the rows of the grid's DataSource.</summary>
    public class ColumnView : BaseView
    {
        int focusedRowHandle;

        public ColumnView() { Columns = CreateColumnCollection(); ActiveFilter = new ViewFilter(this); }
        protected virtual GridColumnCollection CreateColumnCollection() { return new GridColumnCollection(this); }

        public GridColumnCollection Columns { get; private set; }
        /// <summary>The sort columns; a new GridColumnSortInfo sorts its column.</summary>
        public List<DevExpress.XtraGrid.Columns.GridColumnSortInfo> SortInfo { get; } = new List<DevExpress.XtraGrid.Columns.GridColumnSortInfo>();
        public ViewFilter ActiveFilter { get; private set; }
        public virtual GridColumn CreateColumn() { return new GridColumn(); }

        /// <summary>The visible columns in their order.</summary>
        public GridColumnReadOnlyCollection VisibleColumns { get { return new GridColumnReadOnlyCollection(Columns.Where(c => c.Visible).OrderBy(c => c.VisibleIndex).ToList()); } }
        /// <summary>The visible column at that place of the visible order; null when there is none.</summary>
        public GridColumn GetVisibleColumn(int visibleIndex) { var l = VisibleColumns; return visibleIndex >= 0 && visibleIndex < l.Count ? l[visibleIndex] : null; }

        internal void SetVisibleIndex(GridColumn column, int index)
        {
            var list = VisibleColumns.Where(c => c != column).ToList();
            if (index >= 0) list.Insert(Math.Min(index, list.Count), column);
            else column.SetVisibleIndexCore(-1);
            for (int i = 0; i < list.Count; i++) list[i].SetVisibleIndexCore(i);
            LayoutChanged();
            if (!IsUpdateLocked) ColumnPositionChanged?.Invoke(column, EventArgs.Empty);
        }
        /// <summary>Raised (by the column) when a column is moved, shown or hidden; not while the view's update is locked
        /// (BeginUpdate, as when PopulateColumns makes the columns of a new DataSource).</summary>
        public event EventHandler ColumnPositionChanged;
        internal void RaiseColumnWidthChanged(DevExpress.XtraGrid.Columns.GridColumn column) { ColumnWidthChanged?.Invoke(this, new ColumnEventArgs(column)); }

        /// <summary>Makes a visible column for every field of the DataSource.</summary>
        public void PopulateColumns() { PopulateColumns(GridControl == null ? null : GridControl.DataSource); }
        public void PopulateColumns(object dataSource)
        {
            BeginUpdate();
            Columns.Clear();
            foreach (PropertyDescriptor pd in System.Windows.Forms.ListBindingHelper.GetListItemProperties(dataSource))
            {
                var c = CreateColumn();
                c.FieldName = pd.Name;
                c.Name = "col" + pd.Name;
                Columns.Add(c);
                c.Visible = true;
            }
            EndUpdate();
        }

        // Rows: a row handle is the index of the row in the DataSource's list (in the rows the find text leaves).
        internal IList DataList
        {
            get { var src = DetailSource ?? (GridControl == null ? null : GridControl.DataSource); return src == null ? null : FindRows(System.Windows.Forms.ListBindingHelper.GetList(src) as IList, src); }
        }
        /// <summary>A detail view's rows: the child rows of its master row (else the grid's DataSource).</summary>
        internal object DetailSource { get; set; }

        /// <summary>The find panel's text (GridView.FindFilterText); empty: every row.</summary>
        internal virtual string FindText { get { return ""; } }
        IList findList, findRows;
        int findCount;
        string findKey;
        /// <summary>The rows whose visible columns hold every word of the find text (case ignored), as the find panel leaves them.</summary>
        IList FindRows(IList list, object src)
        {
            string text = FindText;
            if (list == null || string.IsNullOrWhiteSpace(text)) return list;
            if (ReferenceEquals(list, findList) && list.Count == findCount && text == findKey) return findRows;
            PropertyDescriptorCollection props = System.Windows.Forms.ListBindingHelper.GetListItemProperties(src);
            var cols = Columns.Where(c => c.Visible).Select(c => props.Find(c.FieldName, true)).Where(p => p != null).ToList();
            string[] words = text.Split((char[])null, StringSplitOptions.RemoveEmptyEntries);
            var rows = new ArrayList();
            foreach (object item in list)
                if (words.All(w => cols.Any(p => (Convert.ToString(p.GetValue(item)) ?? "").IndexOf(w, StringComparison.OrdinalIgnoreCase) >= 0))) rows.Add(item);
            findList = list; findCount = list.Count; findKey = text; findRows = rows;
            return rows;
        }
        /// <summary>The find text changed: the rows are others; when another row object stands at the focused handle, the focus moved to it.</summary>
        internal void OnFindTextChanged(object focusedBefore)
        {
            findList = null; LayoutChanged(); RowCountChanged?.Invoke(this, EventArgs.Empty);
            if (ReferenceEquals(focusedBefore, GetFocusedRow())) return;
            RaiseFocusedRowChanged(FocusedRowHandle, FocusedRowHandle);
        }
        public new int RowCount { get { var l = DataList; return l == null ? 0 : l.Count; } }
        public int DataRowCount { get { return RowCount; } }
        public int GetRowHandle(int listSourceIndex) { return listSourceIndex; }
        /// <summary>The data source index of a row: the stand-in's rows stand in data source order, as GetRowHandle says.</summary>
        public int GetDataSourceRowIndex(int rowHandle) { return rowHandle; }
        public bool IsValidRowHandle(int rowHandle) { return rowHandle >= 0 && rowHandle < RowCount; }
        public object GetRow(int rowHandle) { return IsValidRowHandle(rowHandle) ? DataList[rowHandle] : null; }
        public DataRow GetDataRow(int rowHandle) { var v = GetRow(rowHandle) as DataRowView; return v == null ? null : v.Row; }
        /// <summary>A row handle is the row's index in the DataSource's list, so the focused handle is the index.</summary>
        public int GetFocusedDataSourceRowIndex() { return FocusedRowHandle < 0 ? -1 : FocusedRowHandle; }
        /// <summary>The list the view shows: a table's default view, else the grid's DataSource.</summary>
        public object DataSource { get { var ds = DetailSource ?? (GridControl == null ? null : GridControl.DataSource); var t = ds as DataTable; return t != null ? t.DefaultView : ds; } }
        public object GetFocusedRow() { return GetRow(FocusedRowHandle); }
        public DataRow GetFocusedDataRow() { return GetDataRow(FocusedRowHandle); }
        /// <summary>The row object of the focused row (a DataRowView for a DataTable source), or null.</summary>
        public object GetFocusedRowCellValue(string fieldName) { return GetRowCellValue(FocusedRowHandle, fieldName); }
        public object GetFocusedRowCellValue(GridColumn column) { return GetRowCellValue(FocusedRowHandle, column); }
        public void SetFocusedRowCellValue(GridColumn column, object value) { SetRowCellValue(FocusedRowHandle, column, value); }
        public void SetFocusedValue(object value) { if (FocusedColumn != null) SetFocusedRowCellValue(FocusedColumn, value); }
        public void SetFocusedRowCellValue(string fieldName, object value) { SetRowCellValue(FocusedRowHandle, Columns.FirstOrDefault(c => c.FieldName == fieldName) ?? new GridColumn { FieldName = fieldName }, value); }
        /// <summary>The handle of the first row whose field equals the value (compared as text), or GridControl.InvalidRowHandle.</summary>
        public int LocateByValue(string fieldName, object value)
        {
            for (int i = 0; i < RowCount; i++)
                if (Convert.ToString(GetRowCellValue(i, fieldName)) == Convert.ToString(value)) return i;
            return DevExpress.XtraGrid.GridControl.InvalidRowHandle;
        }
        /// <summary>The handle of the first row from startRowHandle on whose column value equals the value (as text), or GridControl.InvalidRowHandle.</summary>
        public int LocateByValue(int startRowHandle, GridColumn column, object value)
        {
            for (int i = Math.Max(0, startRowHandle); column != null && i < RowCount; i++)
                if (Convert.ToString(GetRowCellValue(i, column)) == Convert.ToString(value)) return i;
            return DevExpress.XtraGrid.GridControl.InvalidRowHandle;
        }
        /// <summary>The handle of the first row from startRowHandle on whose column shows the text, or GridControl.InvalidRowHandle.</summary>
        public int LocateByDisplayText(int startRowHandle, GridColumn column, string text)
        {
            for (int i = Math.Max(0, startRowHandle); column != null && i < RowCount; i++)
                if (GetRowCellDisplayText(i, column) == text) return i;
            return DevExpress.XtraGrid.GridControl.InvalidRowHandle;
        }
        public void MoveNext() { MoveBy(1); }
        public bool IsLastRow { get { return FocusedRowHandle >= 0 && FocusedRowHandle == RowCount - 1; } }
        /// <summary>Without multi-select there is no selection but the focused row, so nothing to unselect.</summary>
        public virtual void UnselectRow(int rowHandle) { }
        /// <summary>Deletes the selected rows, last first so the handles stay valid.</summary>
        public void DeleteSelectedRows() { foreach (int h in GetSelectedRows().OrderByDescending(h => h)) DeleteRow(h); }
        /// <summary>A row handle is the list index, so this is the row's cell value.</summary>
        public object GetListSourceRowCellValue(int listSourceRowIndex, string fieldName) { return GetRowCellValue(listSourceRowIndex, fieldName); }
        public int TopRowIndex { get; set; }
        public void MoveFirst() { if (RowCount > 0) FocusedRowHandle = 0; }
        public void MoveLast() { FocusedRowHandle = RowCount - 1; }
        public bool IsNewItemRow(int rowHandle) { return rowHandle == DevExpress.XtraGrid.GridControl.NewItemRowHandle; }
        /// <summary>Validates the focused row and, when valid, posts it to the data source (a new DataRowView is added).</summary>
        public bool UpdateCurrentRow()
        {
            if (!IsValidRowHandle(FocusedRowHandle)) return true;
            if (!ValidateRowData(FocusedRowHandle)) return false;
            (GetRow(FocusedRowHandle) as System.ComponentModel.IEditableObject)?.EndEdit();
            return true;
        }
        /// <summary>Removes the row from the DataSource's list (a DataRowView is deleted).</summary>
        public void DeleteRow(int rowHandle)
        {
            var l = DataList;
            if (l == null || !IsValidRowHandle(rowHandle)) return;
            if (l[rowHandle] is DataRowView v) v.Delete(); else l.RemoveAt(rowHandle);
            if (GridControl != null) GridControl.RefreshData();
        }
        /// <summary>A row handle is the index of the row in the DataSource's list.</summary>
        readonly System.Collections.Generic.Dictionary<GridColumn, string> columnErrors = new System.Collections.Generic.Dictionary<GridColumn, string>();
        public void SetColumnError(GridColumn column, string errorText) { if (column == null) return; if (string.IsNullOrEmpty(errorText)) columnErrors.Remove(column); else columnErrors[column] = errorText; }
        public string GetColumnError(GridColumn column) { return column != null && columnErrors.TryGetValue(column, out var e) ? e : ""; }
        public object GetRowCellValue(int rowHandle, GridColumn column) { return column == null ? null : GetRowCellValue(rowHandle, column.FieldName); }
        public object GetRowCellValue(int rowHandle, string fieldName)
        {
            var row = GetRow(rowHandle);
            if (row == null) return null;
            var pd = TypeDescriptor.GetProperties(row).Find(fieldName, true);
            return pd == null ? UnboundValue(row, Columns.ColumnByFieldName(fieldName)) : pd.GetValue(row);
        }
        /// <summary>An unbound column's value: its UnboundExpression over the row's DataRow, as far as a DataColumn's expression
        /// reads that language (e.g. "[A] * [B]", ISNULL, Iif); an expression it does not read gives no value, as before.</summary>
        static object UnboundValue(object row, GridColumn column)
        {
            var dr = (row as DataRowView)?.Row;
            // A column is unbound by its UnboundType or, as the library derives that from it, by its UnboundDataType.
            if (dr == null || column == null || column.UnboundType == UnboundColumnType.Bound && column.UnboundDataType == null || string.IsNullOrEmpty(column.UnboundExpression)) return null;
            var t = dr.Table.Clone();
            try { t.Columns.Add("\u0001unbound", column.UnboundType == UnboundColumnType.Decimal ? typeof(decimal) : column.UnboundDataType ?? typeof(object), column.UnboundExpression); }
            catch (Exception ex) when (ex is SyntaxErrorException || ex is EvaluateException) { return null; }
            // A row added in the grid and not yet ended is detached from its table: its values are taken as they stand.
            try { if (dr.RowState == DataRowState.Detached) t.Rows.Add(dr.ItemArray); else t.ImportRow(dr); }
            catch (DataException) { return null; }
            var v = t.Rows[0]["\u0001unbound"];
            return v == DBNull.Value ? null : v;
        }
        /// <summary>The cell's text: the column's DisplayFormat, else (when that has no format) its ColumnEdit's display text.</summary>
        /// <summary>The display text of the cell in the column of that field name ("" when there is no such column).</summary>
        public string GetRowCellDisplayText(int rowHandle, string fieldName) { return GetRowCellDisplayText(rowHandle, Columns.ColumnByFieldName(fieldName)); }
        public string GetRowCellDisplayText(int rowHandle, GridColumn column)
        {
            if (column == null) return "";
            var value = GetRowCellValue(rowHandle, column);
            string text = column.ColumnEdit != null && column.DisplayFormat.FormatType == DevExpress.Utils.FormatType.None
                ? column.ColumnEdit.GetDisplayText(value) : column.DisplayFormat.GetDisplayText(value);
            if (CustomColumnDisplayText == null) return text;
            var e = new CustomColumnDisplayTextEventArgs(column, value, text, rowHandle);
            CustomColumnDisplayText(this, e);
            return e.DisplayText;
        }
        public event EventHandler<CustomColumnDisplayTextEventArgs> CustomColumnDisplayText;
        /// <summary>Sorting, unbound data, dragging and column widths are the renderer's part here; handlers are kept.</summary>
        public event EventHandler<CustomColumnSortEventArgs> CustomColumnSort;
        public event EventHandler<CustomColumnDataEventArgs> CustomUnboundColumnData;
        public event EventHandler<DragObjectStartEventArgs> DragObjectStart;
        public event EventHandler<ColumnEventArgs> ColumnWidthChanged;
        public event EventHandler<CustomDrawEventArgs> CustomDrawEmptyForeground;
        public event EventHandler<FocusedColumnChangedEventArgs> FocusedColumnChanged;
        /// <summary>Raised by the grid's cell editor before it writes its value.</summary>
        public event EventHandler<DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs> ValidatingEditor;
        internal DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs RaiseValidatingEditor(object value)
        {
            var e = new DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs(value);
            ValidatingEditor?.Invoke(this, e);
            return e;
        }
        /// <summary>The view as text: the visible columns' captions, then one line a row of their display texts.</summary>
        public List<string> GetTextLines(string separator)
        {
            var cols = VisibleColumns;
            var lines = new List<string> { string.Join(separator, cols.Select(c => c.GetCaption())) };
            for (int r = 0; r < RowCount; r++) lines.Add(string.Join(separator, cols.Select(c => GetRowCellDisplayText(r, c))));
            return lines;
        }
        /// <summary>The view's visible columns and rows, for the exports.</summary>
        DevExpress.XtraPrinting.Native.TableExport Table()
        {
            var cols = VisibleColumns;
            var values = new List<object[]>(); var texts = new List<string[]>();
            for (int r = 0; r < RowCount; r++)
            {
                values.Add(cols.Select(c => GetRowCellValue(r, c)).ToArray());
                texts.Add(cols.Select(c => GetRowCellDisplayText(r, c)).ToArray());
            }
            return new DevExpress.XtraPrinting.Native.TableExport(cols.Select(c => c.GetCaption()).ToArray(), values, texts);
        }
        public void ExportToHtml(string filePath) { Table().Html(filePath); }
        public void ExportToMht(string filePath) { Table().Mht(filePath); }
        public void ExportToRtf(string filePath) { Table().Rtf(filePath); }
        public void ExportToText(string filePath) { Table().Text(filePath, "\t"); }
        public void ExportToXls(string filePath) { ExportToXls(filePath, null); }
        public void ExportToXls(string filePath, DevExpress.XtraPrinting.XlsExportOptionsEx options) { Table().Xls(filePath, options == null ? null : options.SheetName); }
        public void ExportToXlsx(string filePath) { ExportToXlsx(filePath, null); }
        public void ExportToXlsx(string filePath, DevExpress.XtraPrinting.XlsxExportOptionsEx options) { Table().Xlsx(filePath, options == null ? null : options.SheetName); }
        public void ExportToCsv(string filePath, DevExpress.XtraPrinting.CsvExportOptionsEx options) { Table().Csv(filePath, options == null ? "," : options.Separator); }
        /// <summary>Writes a cell of a data row and raises CellValueChanged; other handles (e.g. the auto filter row) are ignored.</summary>
        public void SetRowCellValue(int rowHandle, string fieldName, object value) { SetRowCellValue(rowHandle, Columns.FirstOrDefault(c => c.FieldName == fieldName) ?? new GridColumn { FieldName = fieldName }, value); }
        public void SetRowCellValue(int rowHandle, GridColumn column, object value)
        {
            var row = GetRow(rowHandle);
            if (row == null || column == null) return;
            var pd = TypeDescriptor.GetProperties(row).Find(column.FieldName, true);
            if (pd != null) pd.SetValue(row, value ?? DBNull.Value);
            if (GridControl != null) GridControl.RefreshData();
            CellValueChanged?.Invoke(this, new CellValueChangedEventArgs(rowHandle, column, value));
        }

        public event FocusedRowChangedEventHandler FocusedRowChanged;
        /// <summary>Raised before the focus leaves a row; a handler may refuse it.</summary>
        public event RowAllowEventHandler BeforeLeaveRow;
        /// <summary>Raised when the view gets a new data source.</summary>
        public event EventHandler RowCountChanged;
        bool hadRows;
        /// <summary>Rows where there were none: the focus comes from no row (InvalidRowHandle) to a row, which (without
        /// multi-select) is the selection.</summary>
        protected internal override void OnDataSourceChanged()
        {
            base.OnDataSourceChanged(); RowCountChanged?.Invoke(this, EventArgs.Empty);
            bool arrived = RowCount > 0 && !hadRows;
            hadRows = RowCount > 0;
            if (!arrived) return;
            RaiseFocusedRowChanged(DevExpress.XtraGrid.GridControl.InvalidRowHandle, FocusedRowHandle);
        }
        public event ValidateRowEventHandler ValidateRow;
        bool validatingRow;
        public event InvalidRowExceptionEventHandler InvalidRowException;
        /// <summary>Raises ValidateRow for a row, then InvalidRowException when a handler found it invalid; true when valid.</summary>
        public bool ValidateRowData(int rowHandle)
        {
            // A handler that posts the row it validates (UpdateCurrentRow) does not validate it again.
            if (validatingRow) return true;
            var e = new ValidateRowEventArgs(rowHandle, GetRow(rowHandle));
            validatingRow = true;
            try { ValidateRow?.Invoke(this, e); } finally { validatingRow = false; }
            if (!e.Valid) InvalidRowException?.Invoke(this, new InvalidRowExceptionEventArgs(rowHandle, e.Row, e.ErrorText));
            else RowUpdated?.Invoke(this, new RowObjectEventArgs(rowHandle, e.Row));
            return e.Valid;
        }
        /// <summary>Raised after a row passed ValidateRow.</summary>
        public event RowObjectEventHandler RowUpdated;
        /// <summary>Declared for handlers; the stand-in grid shows all rows and does not raise it.</summary>
        public event RowFilterEventHandler CustomRowFilter;
        public event CancelEventHandler ShowingEditor;
        public event EventHandler ShownEditor;
        public event EventHandler HiddenEditor;
        public event CellValueChangedEventHandler CellValueChanged;
        public event CellValueChangedEventHandler CellValueChanging;
        /// <summary>Raises ShowingEditor for the focused cell; false when a handler refused the editor.</summary>
        internal bool RaiseShowingEditor() { var e = new CancelEventArgs(); ShowingEditor?.Invoke(this, e); return !e.Cancel; }
        internal void RaiseShownEditor() { ShownEditor?.Invoke(this, EventArgs.Empty); }
        internal void RaiseHiddenEditor() { HiddenEditor?.Invoke(this, EventArgs.Empty); }
        internal void RaiseCellValueChanging(int rowHandle, GridColumn column, object value) { CellValueChanging?.Invoke(this, new CellValueChangedEventArgs(rowHandle, column, value)); }
        public event EventHandler ColumnFilterChanged;
        /// <summary>The focused row, as the grid reports it; when rows went from under it (the focused last row deleted), the last row.</summary>
        public int FocusedRowHandle
        {
            get { int n = RowCount; return n == 0 ? DevExpress.XtraGrid.GridControl.InvalidRowHandle : Math.Min(focusedRowHandle, n - 1); }
            set
            {
                if (RowCount == 0) value = 0; else value = Math.Max(0, Math.Min(RowCount - 1, value));
                if (value == focusedRowHandle) return;
                var leave = new RowAllowEventArgs(focusedRowHandle, true);
                BeforeLeaveRow?.Invoke(this, leave);
                if (!leave.Allow) return;
                int prev = focusedRowHandle;
                focusedRowHandle = value;
                if (GridControl != null) GridControl.FocusRow(value);
                RaiseFocusedRowChanged(prev, value);
            }
        }
        /// <summary>The focus moved from prev to h: FocusedRowChanged, FocusedRowObjectChanged and the selection that follows the focus.</summary>
        void RaiseFocusedRowChanged(int prev, int h)
        {
            FocusedRowChanged?.Invoke(this, new FocusedRowChangedEventArgs(prev, h));
            FocusedRowObjectChanged?.Invoke(this, new FocusedRowObjectChangedEventArgs(h, GetRow(h)));
            OnFocusedRowSelection();
        }
        /// <summary>The focus moved; where the focused row is the selection (GridView without multi-select), the selection changed.</summary>
        protected virtual void OnFocusedRowSelection() { }
        /// <summary>No row is focused (InvalidRowHandle); focusing a row afterwards raises FocusedRowChanged again.</summary>
        public void FocusInvalidRow()
        {
            if (focusedRowHandle == DevExpress.XtraGrid.GridControl.InvalidRowHandle) return;
            int prev = focusedRowHandle;
            focusedRowHandle = DevExpress.XtraGrid.GridControl.InvalidRowHandle;
            RaiseFocusedRowChanged(prev, focusedRowHandle);
        }
        public event FocusedRowObjectChangedEventHandler FocusedRowObjectChanged;
        public event DevExpress.Data.SelectionChangedEventHandler SelectionChanged;
        int selectionLock;
        bool selectionChangedLater;
        /// <summary>Raises SelectionChanged now (a Refresh, or the row added or removed), or once at EndSelection (a Refresh) while
        /// a BeginSelection is open.</summary>
        protected void RaiseSelectionChanged(System.ComponentModel.CollectionChangeAction action = System.ComponentModel.CollectionChangeAction.Refresh, int controllerRow = DevExpress.XtraGrid.GridControl.InvalidRowHandle)
        {
            if (selectionLock > 0) { selectionChangedLater = true; return; }
            SelectionChanged?.Invoke(this, new DevExpress.Data.SelectionChangedEventArgs(action, controllerRow));
        }
        public void BeginSelection() { selectionLock++; }
        public void EndSelection()
        {
            if (selectionLock > 0 && --selectionLock == 0 && selectionChangedLater) { selectionChangedLater = false; RaiseSelectionChanged(); }
        }
        /// <summary>The handle of the row whose list object is row, or InvalidRowHandle.</summary>
        public int FindRow(object row)
        {
            var l = DataList;
            int i = l == null || row == null ? -1 : l.IndexOf(row);
            return i < 0 ? DevExpress.XtraGrid.GridControl.InvalidRowHandle : i;
        }
        /// <summary>Without multi-select, selecting a row focuses it.</summary>
        public virtual void SelectRow(int rowHandle) { if (IsValidRowHandle(rowHandle)) FocusedRowHandle = rowHandle; }
        internal void SetFocusedRowFromGrid(int value) { if (value >= 0) FocusedRowHandle = value; }
        public void MoveBy(int delta) { FocusedRowHandle = FocusedRowHandle + delta; }
        /// <summary>The selection is the focused row (one row, when there are rows); GridView adds multi-select.</summary>
        public int SelectedRowsCount { get { return GetSelectedRows().Length; } }
        public virtual int[] GetSelectedRows() { return IsValidRowHandle(FocusedRowHandle) ? new[] { FocusedRowHandle } : new int[0]; }
        GridColumn focusedColumn;
        public GridColumn FocusedColumn { get { return focusedColumn; } set { var old = focusedColumn; focusedColumn = value; if (old != value) FocusedColumnChanged?.Invoke(this, new FocusedColumnChangedEventArgs(old, value)); } }

        public bool IsEditing { get { return GridControl != null && GridControl.IsEditing; } }
        public object EditingValue { get { return GetRowCellValue(FocusedRowHandle, FocusedColumn); } }
        public void ShowEditor() { if (GridControl != null) GridControl.ShowEditor(this, FocusedRowHandle, FocusedColumn); }
        public void CloseEditor() { if (GridControl != null) GridControl.CloseEditor(); }
        /// <summary>Writes the open in-place editor's value to the row (closing the editor does that here).</summary>
        public void PostEditor() { CloseEditor(); }
        /// <summary>Drops the focused row while it is a new row that was never saved (its DataRow is still Added and unchanged by the user).</summary>
        public void CancelUpdateCurrentRow() { CloseEditor(); var row = GetDataRow(FocusedRowHandle); if (row != null && row.RowState == System.Data.DataRowState.Added) row.RejectChanges(); }

        /// <summary>The text the filter panel shows: the active filter.</summary>
        public string FilterPanelText { get { return ActiveFilterString; } }
        /// <summary>The column filters joined by "And", e.g. "[Name] = 'abc' And [Qty] = '5'".</summary>
        public string ActiveFilterString
        {
            get { return string.Join(" And ", Columns.Where(c => c.FilterInfo.FilterString != "").Select(c => c.FilterInfo.FilterString)); }
            set { if (string.IsNullOrEmpty(value)) ActiveFilterCriteria = null; else ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse(value); }
        }
        /// <summary>Whether the column filters apply; the stand-in only keeps the value.</summary>
        public bool ActiveFilterEnabled { get; set; } = true;
        public void ClearColumnsFilter() { BeginUpdate(); foreach (var c in Columns) c.FilterInfo = ColumnFilterInfo.Empty; EndUpdate(); }
        DevExpress.Data.Filtering.CriteriaOperator viewCriteria;
        /// <summary>The filter as a criteria: one set here, else the column filters; null clears the filter.</summary>
        public DevExpress.Data.Filtering.CriteriaOperator ActiveFilterCriteria
        {
            get { return viewCriteria ?? DevExpress.Data.Filtering.CriteriaOperator.Parse(ActiveFilterString); }
            set { viewCriteria = value; if (value == null) ClearColumnsFilter(); else LayoutChanged(); }
        }
        public void ClearSorting() { BeginUpdate(); foreach (var c in Columns) c.SortOrder = ColumnSortOrder.None; EndUpdate(); }
        public virtual void ClearSelection() { if (GridControl != null) GridControl.ClearSelection(); }
        /// <summary>Column errors are not kept by this stand-in, so there are none to clear.</summary>
        public void ClearColumnErrors() { }
        /// <summary>The print document is made when printing, so nothing is cached to clear.</summary>
        public void ClearDocument() { }

        protected override XElement SaveLayoutCore()
        {
            var cols = new XElement("Columns");
            foreach (var c in Columns) cols.Add(SaveColumn(c));
            return new XElement("XtraSerializer", new XAttribute("version", "1.0"), new XAttribute("View", GetType().Name), cols);
        }
        protected virtual XElement SaveColumn(GridColumn c)
        {
            return new XElement("Column",
                new XAttribute("Name", c.Name ?? ""), new XAttribute("FieldName", c.FieldName ?? ""),
                new XAttribute("VisibleIndex", c.VisibleIndex), new XAttribute("Width", c.Width),
                new XAttribute("Caption", c.Caption), new XAttribute("SortOrder", c.SortOrder),
                new XAttribute("SortIndex", c.SortIndex), new XAttribute("GroupIndex", c.GroupIndex),
                new XAttribute("Filter", c.FilterInfo.FilterString));
        }
        /// <summary>Applies saved position, width, visibility, sorting and filter to the columns of the same name (or field).</summary>
        protected override void RestoreLayoutCore(XElement root)
        {
            BeginUpdate();
            try
            {
                var saved = root.Element("Columns");
                if (saved == null) return;
                var order = new List<Tuple<GridColumn, int>>();
                foreach (var e in saved.Elements("Column"))
                {
                    string name = (string)e.Attribute("Name"), field = (string)e.Attribute("FieldName");
                    var c = (!string.IsNullOrEmpty(name) ? Columns.ColumnByName(name) : null) ?? Columns.ColumnByFieldName(field);
                    if (c == null) continue;
                    c.Width = (int)e.Attribute("Width");
                    c.Caption = (string)e.Attribute("Caption") ?? c.Caption;
                    c.SortOrder = (ColumnSortOrder)Enum.Parse(typeof(ColumnSortOrder), (string)e.Attribute("SortOrder") ?? "None");
                    c.SortIndex = (int?)e.Attribute("SortIndex") ?? -1;
                    c.GroupIndex = (int?)e.Attribute("GroupIndex") ?? -1;
                    c.FilterInfo = new ColumnFilterInfo((string)e.Attribute("Filter"));
                    order.Add(Tuple.Create(c, (int)e.Attribute("VisibleIndex")));
                }
                foreach (var t in order) t.Item1.SetVisibleIndexCore(-1);
                foreach (var t in order.Where(t => t.Item2 >= 0).OrderBy(t => t.Item2)) t.Item1.VisibleIndex = t.Item2;
            }
            finally { EndUpdate(); }
        }
        /// <summary>Whether the view's cells can be edited (OptionsBehavior.Editable of a grid view).</summary>
        public virtual bool Editable { get { return true; } }
        /// <summary>Redraws the rows from the data source.</summary>
        public override void RefreshData() { if (GridControl != null) GridControl.RefreshData(); }
        public void BeginDataUpdate() { BeginUpdate(); }
        public void EndDataUpdate() { EndUpdate(); RefreshData(); }
        public void RefreshRow(int rowHandle) { RefreshData(); }
        /// <summary>The cell editor that is open, or null.</summary>
        public DevExpress.XtraEditors.BaseEdit ActiveEditor { get { return GridControl?.ActiveEditor; } }
    }
}
