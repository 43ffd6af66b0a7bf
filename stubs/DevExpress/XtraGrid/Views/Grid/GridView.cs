// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.GridView.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraGrid;
using DevExpress.XtraGrid.Columns;

namespace DevExpress.XtraGrid.Views.Grid
{
    public class GridView : DevExpress.XtraGrid.Views.Base.BaseView
    {
        readonly List<object> rows = new List<object>();
        readonly SortedSet<int> selected = new SortedSet<int>();
        int focusedRowHandle = GridControl.InvalidRowHandle;
        string findFilterText = "";
        public GridColumnCollection Columns { get; }
        public GridView() { Columns = new GridColumnCollection(this); }
        public GridViewAppearances Appearance { get; } = new GridViewAppearances();
        public GridOptionsFind OptionsFind { get; } = new GridOptionsFind();
        public GridOptionsSelection OptionsSelection { get; } = new GridOptionsSelection();
        public GridOptionsView OptionsView { get; } = new GridOptionsView();
        public GridOptionsMenu OptionsMenu { get; } = new GridOptionsMenu();
        public GridOptionsCustomization OptionsCustomization { get; } = new GridOptionsCustomization();
        public GridOptionsBehavior OptionsBehavior { get; } = new GridOptionsBehavior();
        public GridOptionsPrint OptionsPrint { get; } = new GridOptionsPrint();
        public DrawFocusRectStyle FocusRectStyle { get; set; }
        public int FooterPanelHeight { get; set; }
        public int HorzScrollStep { get; set; }
        public string PreviewFieldName { get; set; } = "";
        public bool IsFindPanelVisible { get; private set; }
        public event PopupMenuShowingEventHandler PopupMenuShowing;
        public event EventHandler FocusedRowChanged;

        protected internal override void OnDataSourceChanged()
        {
            if (Columns.Count == 0) PopulateColumns();
            RefreshRows();
        }
        /// <summary>One visible column per field of the data source.</summary>
        public void PopulateColumns()
        {
            Columns.Clear();
            DataTable t = Table;
            if (t == null) return;
            foreach (DataColumn c in t.Columns) Columns.AddField(c.ColumnName).Visible = true;
        }
        DataTable Table
        {
            get
            {
                object ds = GridControl?.DataSource;
                if (ds is DataTable) return (DataTable)ds;
                if (ds is DataView) return ((DataView)ds).Table;
                return null;
            }
        }
        void RefreshRows()
        {
            rows.Clear();
            selected.Clear();
            object ds = GridControl?.DataSource;
            System.Collections.IEnumerable list = ds is DataTable ? ((DataTable)ds).DefaultView : ds as System.Collections.IEnumerable;
            if (list != null)
                foreach (object r in list)
                    if (MatchesFind(r)) rows.Add(r);
            focusedRowHandle = rows.Count > 0 ? 0 : GridControl.InvalidRowHandle;
        }
        bool MatchesFind(object row)
        {
            if (string.IsNullOrEmpty(findFilterText)) return true;
            foreach (GridColumn c in Columns)
                if (c.Visible && GetRowCellDisplayText(row, c).IndexOf(findFilterText, StringComparison.CurrentCultureIgnoreCase) >= 0) return true;
            return false;
        }
        string GetRowCellDisplayText(object row, GridColumn column)
        {
            object v = GetValue(row, column.FieldName);
            return v == null || v is DBNull ? "" : column.DisplayFormat.GetDisplayText(v);
        }
        static object GetValue(object row, string field)
        {
            DataRowView rv = row as DataRowView;
            if (rv != null) return rv.Row.Table.Columns.Contains(field) ? rv[field] : null;
            DataRow dr = row as DataRow;
            if (dr != null) return dr.Table.Columns.Contains(field) ? dr[field] : null;
            PropertyDescriptor p = row == null ? null : TypeDescriptor.GetProperties(row)[field];
            return p?.GetValue(row);
        }
        public int RowCount { get { return rows.Count; } }
        public bool IsValidRowHandle(int rowHandle) { return rowHandle >= 0 && rowHandle < rows.Count; }
        public object GetRow(int rowHandle) { return IsValidRowHandle(rowHandle) ? rows[rowHandle] : null; }
        public DataRow GetDataRow(int rowHandle)
        {
            object r = GetRow(rowHandle);
            return r is DataRowView ? ((DataRowView)r).Row : r as DataRow;
        }
        public object GetRowCellValue(int rowHandle, string fieldName) { object r = GetRow(rowHandle); return r == null ? null : GetValue(r, fieldName); }
        public object GetRowCellValue(int rowHandle, GridColumn column) { return GetRowCellValue(rowHandle, column.FieldName); }
        public string GetRowCellDisplayText(int rowHandle, GridColumn column) { object r = GetRow(rowHandle); return r == null ? "" : GetRowCellDisplayText(r, column); }
        public int FocusedRowHandle
        {
            get { return focusedRowHandle; }
            set
            {
                if (focusedRowHandle == value) return;
                focusedRowHandle = value;
                if (!OptionsSelection.MultiSelect) selected.Clear();
                FocusedRowChanged?.Invoke(this, EventArgs.Empty);
            }
        }
        /// <summary>The selected rows; without multi-select the focused row.</summary>
        public int[] GetSelectedRows()
        {
            if (!OptionsSelection.MultiSelect) return IsValidRowHandle(focusedRowHandle) ? new[] { focusedRowHandle } : new int[0];
            int[] a = new int[selected.Count]; selected.CopyTo(a); return a;
        }
        public int SelectedRowsCount { get { return GetSelectedRows().Length; } }
        public void SelectRow(int rowHandle)
        {
            if (!IsValidRowHandle(rowHandle)) return;
            if (OptionsSelection.MultiSelect) selected.Add(rowHandle); else FocusedRowHandle = rowHandle;
        }
        public void UnselectRow(int rowHandle) { selected.Remove(rowHandle); }
        public void ClearSelection() { selected.Clear(); }
        public void MakeRowVisible(int rowHandle, bool invalidate) { }
        public void MakeRowVisible(int rowHandle) { }
        public void MovePrev() { if (focusedRowHandle > 0) FocusedRowHandle = focusedRowHandle - 1; }
        public void MoveNext() { if (focusedRowHandle < rows.Count - 1) FocusedRowHandle = focusedRowHandle + 1; }
        /// <summary>The first row from startRowHandle whose display text in the column equals text, or InvalidRowHandle.</summary>
        public int LocateByDisplayText(int startRowHandle, GridColumn column, string text)
        {
            for (int i = Math.Max(0, startRowHandle); i < rows.Count; i++)
                if (GetRowCellDisplayText(rows[i], column) == text) return i;
            return GridControl.InvalidRowHandle;
        }
        public string FindFilterText { get { return findFilterText; } }
        /// <summary>Keeps only the rows where a visible column's text contains the given text.</summary>
        public void ApplyFindFilter(string text) { findFilterText = text ?? ""; RefreshRows(); }
        public void ShowFindPanel() { IsFindPanelVisible = true; }
        public void HideFindPanel() { IsFindPanelVisible = false; }
        public void ClearGrouping() { foreach (GridColumn c in Columns) c.GroupIndex = -1; }
        public void ClearColumnsFilter() { }
        public List<GridColumn> VisibleColumns
        {
            get { List<GridColumn> l = new List<GridColumn>(); foreach (GridColumn c in Columns) if (c.Visible) l.Add(c); return l; }
        }
        /// <summary>No rows are drawn, so a point hits no row.</summary>
        public DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo CalcHitInfo(Point pt) { return new DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo(); }
        protected internal void RaisePopupMenuShowing(PopupMenuShowingEventArgs e) { PopupMenuShowing?.Invoke(this, e); }
    }
}
