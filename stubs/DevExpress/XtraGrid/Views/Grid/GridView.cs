// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.GridView.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Xml.Linq;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Menu;
using DevExpress.XtraGrid.Views.Base;

namespace DevExpress.XtraGrid.Views.Grid
{
    public class GridView : ColumnView
    {
        /// <summary>Whether the column customization form is the advanced one (for all grid views; kept).</summary>
        public static DevExpress.Utils.DefaultBoolean UseAdvancedCustomizationForm { get; set; }
        /// <summary>Focuses the row that failed validation: the stand-in keeps no invalid row apart from the focused one, which stays focused.</summary>
        public void FocusInvalidRow() { }
        readonly SortedSet<int> selected = new SortedSet<int>();
        string findFilterText = "";

        public GridView() { }
        public GridView(GridControl grid) { if (grid != null) grid.MainView = this; }

        public GridViewAppearances Appearance { get; } = new GridViewAppearances();
        public GridOptionsView OptionsView { get; } = new GridOptionsView();
        public GridOptionsNavigation OptionsNavigation { get; } = new GridOptionsNavigation();
        public GridOptionsCustomization OptionsCustomization { get; } = new GridOptionsCustomization();
        public GridOptionsMenu OptionsMenu { get; } = new GridOptionsMenu();
        public GridOptionsBehavior OptionsBehavior { get; } = new GridOptionsBehavior();
        public GridOptionsFind OptionsFind { get; } = new GridOptionsFind();
        public GridOptionsDetail OptionsDetail { get; } = new GridOptionsDetail();
        public GridOptionsSelection OptionsSelection { get; } = new GridOptionsSelection();
        public GridOptionsPrint OptionsPrint { get; } = new GridOptionsPrint();
        public OptionsLayoutGrid OptionsLayout { get; } = new OptionsLayoutGrid();
        public GridGroupSummaryItemCollection GroupSummary { get; } = new GridGroupSummaryItemCollection();
        public DrawFocusRectStyle FocusRectStyle { get; set; } = DrawFocusRectStyle.CellFocus;
        public int FooterPanelHeight { get; set; }
        public int HorzScrollStep { get; set; }
        public string PreviewFieldName { get; set; } = "";
        int previewIndent;
        /// <summary>The left indent of the preview text; a change repaints the view.</summary>
        public int PreviewIndent { get { return previewIndent; } set { if (previewIndent == value) return; previewIndent = value; LayoutChanged(); } }
        /// <summary>Repaints a cell: the stand-in grid repaints the view.</summary>
        public void InvalidateRowCell(int rowHandle, DevExpress.XtraGrid.Columns.GridColumn column) { GridControl?.Invalidate(); }
        /// <summary>Whether the find panel is open: shown, or always (OptionsFind.AlwaysVisible).</summary>
        public bool IsFindPanelVisible { get { return findPanelShown || OptionsFind.AlwaysVisible; } }
        bool findPanelShown;
        /// <summary>Shows the find panel above the grid's rows; its text filters them (FindFilterText).</summary>
        public void ShowFindPanel() { findPanelShown = true; GridControl?.UpdateFindPanel(); }
        public void HideFindPanel() { findPanelShown = false; GridControl?.UpdateFindPanel(); }
        /// <summary>The find panel's text: the view shows the rows whose visible columns hold each of its words.</summary>
        public string FindFilterText { get { return findFilterText; } set { ApplyFindFilter(value); } }
        public void ApplyFindFilter(string text) { if (findFilterText == (text ?? "")) return; object before = GetFocusedRow(); findFilterText = text ?? ""; OnFindTextChanged(before); if (IsFindPanelVisible) GridControl?.UpdateFindPanel(); }
        internal override string FindText { get { return findFilterText; } }

        public void ClearGrouping() { BeginUpdate(); foreach (var c in Columns) c.GroupIndex = -1; EndUpdate(); }
        public void BestFitColumns() { BestFitColumns(false); }
        public void BestFitColumns(bool fast) { BeginUpdate(); foreach (var c in Columns) c.BestFit(); EndUpdate(); }

        /// <summary>The first row from startRowHandle whose display text in the column equals text, or InvalidRowHandle.</summary>
        public int LocateByDisplayText(int startRowHandle, GridColumn column, string text)
        {
            for (int i = Math.Max(0, startRowHandle); i < RowCount; i++)
                if (GetRowCellDisplayText(i, column) == text) return i;
            return GridControl.InvalidRowHandle;
        }

        // Selection: without multi-select the focused row is the selection.
        public bool IsRowSelected(int rowHandle) { return System.Array.IndexOf(GetSelectedRows(), rowHandle) >= 0; }
        /// <summary>Group rows have negative handles; the stand-in shows no groups.</summary>
        public bool IsGroupRow(int rowHandle) { return rowHandle < 0 && rowHandle != DevExpress.XtraGrid.GridControl.InvalidRowHandle && rowHandle != DevExpress.XtraGrid.GridControl.NewItemRowHandle; }
        /// <summary>The selected rows; without multi-select the focused row.</summary>
        public override int[] GetSelectedRows()
        {
            if (!OptionsSelection.MultiSelect) return base.GetSelectedRows();
            return selected.Where(IsValidRowHandle).ToArray();
        }
        public override void SelectRow(int rowHandle)
        {
            if (!IsValidRowHandle(rowHandle)) return;
            if (OptionsSelection.MultiSelect) { if (selected.Add(rowHandle)) { LayoutChanged(); RaiseSelectionChanged(System.ComponentModel.CollectionChangeAction.Add, rowHandle); } } else FocusedRowHandle = rowHandle;
        }
        protected override void OnFocusedRowSelection() { if (!OptionsSelection.MultiSelect) RaiseSelectionChanged(); }
        public override void UnselectRow(int rowHandle) { if (selected.Remove(rowHandle)) { LayoutChanged(); RaiseSelectionChanged(System.ComponentModel.CollectionChangeAction.Remove, rowHandle); } }
        public override void ClearSelection() { bool had = selected.Count > 0; selected.Clear(); base.ClearSelection(); if (had) RaiseSelectionChanged(); }
        public event RowClickEventHandler RowClick;
        internal void RaiseRowClick(RowClickEventArgs e) { RowClick?.Invoke(this, e); }
        public event EventHandler<RowCellClickEventArgs> RowCellClick;
        internal void RaiseRowCellClick(RowCellClickEventArgs e) { RowCellClick?.Invoke(this, e); }
        /// <summary>Merging, previews and the customization form are not rebuilt (MasterRowExpanding is not raised); handlers are kept.</summary>
        public event EventHandler<CellMergeEventArgs> CellMerge;
        public event EventHandler<RowObjectCustomDrawEventArgs> CustomDrawRowPreview;
        public event EventHandler<RowHeightEventArgs> MeasurePreviewHeight;
        public event EventHandler<CustomMasterRowEventArgs> MasterRowExpanded;
        public event EventHandler<MasterRowCanExpandEventArgs> MasterRowExpanding;
        public event EventHandler HideCustomizationForm;
        /// <summary>Expands a data row's first relation.</summary>
        public void ExpandMasterRow(int rowHandle) { ExpandMasterRow(rowHandle, 0); }
        /// <summary>Expanding a data row's relation (one of GetRelationCount) opens its detail view (a grid view of the row's
        /// child rows, registered with the grid, drawn under the row) and raises MasterRowExpanded with it.</summary>
        public void ExpandMasterRow(int rowHandle, int relationIndex)
        {
            if (!IsValidRowHandle(rowHandle) || relationIndex < 0) return;
            var drv = GetRow(rowHandle) as System.Data.DataRowView;
            if (drv != null && relationIndex < GetRelationCount(rowHandle) && GetDetailView(rowHandle, relationIndex) == null)
            {
                var detail = new GridView { GridControl = GridControl, DetailSource = drv.CreateChildView(drv.Row.Table.ChildRelations[relationIndex]) };
                detail.PopulateColumns(detail.DetailSource);
                details[rowHandle] = Tuple.Create(drv.Row, relationIndex, detail);
                GridControl?.RaiseViewRegistered(detail);
                LayoutChanged();
            }
            MasterRowExpanded?.Invoke(this, new CustomMasterRowEventArgs(rowHandle, relationIndex));
        }
        /// <summary>The open detail views by master row handle: the master row, the relation and the view.</summary>
        readonly Dictionary<int, Tuple<System.Data.DataRow, int, GridView>> details = new Dictionary<int, Tuple<System.Data.DataRow, int, GridView>>();
        /// <summary>The open detail view under a master row (the row still at that handle), or null.</summary>
        internal GridView ExpandedDetail(int rowHandle) { return details.TryGetValue(rowHandle, out var d) && ReferenceEquals(GetDataRow(rowHandle), d.Item1) ? d.Item3 : null; }
        /// <summary>The number of child relations of the row's table (a DataRowView's); 0 for other rows.</summary>
        public int GetRelationCount(int rowHandle) { var drv = GetRow(rowHandle) as System.Data.DataRowView; return drv == null ? 0 : drv.Row.Table.ChildRelations.Count; }
        public void MakeRowVisible(int rowHandle, bool invalidate) { if (GridControl != null && IsValidRowHandle(rowHandle)) GridControl.FocusRow(rowHandle); }
        public void MakeRowVisible(int rowHandle) { MakeRowVisible(rowHandle, false); }
        public void MovePrev() { MoveBy(-1); }
        public int IndicatorWidth { get; set; } = -1;

        /// <summary>The view's layout information.</summary>
        public DevExpress.XtraGrid.Views.Grid.ViewInfo.GridViewInfo GetViewInfo() { return new DevExpress.XtraGrid.Views.Grid.ViewInfo.GridViewInfo(this); }
        public event PopupMenuShowingEventHandler PopupMenuShowing;
        public event InitNewRowEventHandler InitNewRow;
        public event RowAllowEventHandler GroupRowCollapsing;
        public event EventHandler EndSorting;
        public event RowStyleEventHandler RowStyle;
        public event EventHandler<RowCellStyleEventArgs> RowCellStyle;
        /// <summary>The appearance of a data row as RowStyle handlers set it, before the grid draws the row.</summary>
        internal DevExpress.Utils.AppearanceObject RaiseRowStyle(int rowHandle) { var e = new RowStyleEventArgs(rowHandle); RowStyle?.Invoke(this, e); return e.Appearance; }
        /// <summary>The appearance of a data cell: its row's, as RowCellStyle handlers change it, before the grid draws the cell.</summary>
        internal DevExpress.Utils.AppearanceObject RaiseRowCellStyle(int rowHandle, DevExpress.XtraGrid.Columns.GridColumn column, DevExpress.Utils.AppearanceObject rowStyle) { var e = new RowCellStyleEventArgs(rowHandle, column, GetRowCellValue(rowHandle, column)); e.Appearance.Assign(rowStyle); RowCellStyle?.Invoke(this, e); return e.Appearance; }
        public event EventHandler<DevExpress.Data.CustomSummaryEventArgs> CustomSummaryCalculate;
        public event EventHandler<DevExpress.XtraGrid.Views.Base.RowFilterEventArgs> CustomRowFilter;
        public event RowCellCustomDrawEventHandler CustomDrawCell;
        /// <summary>Drawing the filter panel is the renderer's part, not rebuilt; handlers are kept.</summary>
        public event EventHandler<CustomDrawObjectEventArgs> CustomDrawFilterPanel;
        public event CustomRowCellEditEventHandler CustomRowCellEdit;
        public event CalcPreviewTextEventHandler CalcPreviewText;
        public event EventHandler<DevExpress.XtraGrid.Views.Base.ColumnEventArgs> ColumnWidthChanged;
        /// <summary>The preview text of a row: the PreviewFieldName value, as CalcPreviewText changes it.</summary>
        public string GetRowPreviewDisplayText(int rowHandle)
        {
            var e = new CalcPreviewTextEventArgs(rowHandle, PreviewFieldName == "" ? "" : Convert.ToString(GetRowCellValue(rowHandle, PreviewFieldName)));
            CalcPreviewText?.Invoke(this, e);
            return e.PreviewText;
        }
        protected internal void RaisePopupMenuShowing(PopupMenuShowingEventArgs e) { PopupMenuShowing?.Invoke(this, e); }
        /// <summary>Raises PopupMenuShowing for the column header menu; returns the menu unless a handler refused it.</summary>
        internal GridViewMenu RaiseColumnMenu(GridColumn column)
        {
            if (!OptionsMenu.EnableColumnMenu) return null;
            var e = new PopupMenuShowingEventArgs(new GridViewColumnMenu(this, column));
            RaisePopupMenuShowing(e);
            return e.Allow ? e.Menu : null;
        }

        protected override XElement SaveLayoutCore()
        {
            var root = base.SaveLayoutCore();
            if (!OptionsLayout.Columns.StoreLayout) root.Element("Columns").Remove();
            if (OptionsLayout.StoreFormatRules) root.Add(new XElement("FormatRules"));
            return root;
        }
        protected override void RestoreLayoutCore(XElement root)
        {
            if (OptionsLayout.Columns.StoreLayout) base.RestoreLayoutCore(root);
        }
        public override bool Editable { get { return OptionsBehavior.Editable && !OptionsBehavior.ReadOnly; } }
        public GridOptionsFilter OptionsFilter { get; } = new GridOptionsFilter();
        /// <summary>The index of the named child relation of the row's table; -1 when it has none.</summary>
        public int GetRelationIndex(int rowHandle, string relationName)
        {
            var drv = GetRow(rowHandle) as System.Data.DataRowView;
            if (drv == null) return -1;
            var rels = drv.Row.Table.ChildRelations;
            for (int i = 0; i < rels.Count; i++) if (rels[i].RelationName == relationName) return i;
            return -1;
        }
        /// <summary>The value of a group row; the stand-in shows no group rows, so there is none.</summary>
        public object GetGroupRowValue(int rowHandle) { return null; }
        /// <summary>Adds a row to the DataSource's list (a DataView adds an uncommitted DataRowView) and focuses it.</summary>
        public void AddNewRow() { var l = DataList as System.ComponentModel.IBindingList; if (l == null || !l.AllowNew) return; l.AddNew(); LayoutChanged(); FocusedRowHandle = l.Count - 1; InitNewRow?.Invoke(this, new InitNewRowEventArgs(FocusedRowHandle)); }
        /// <summary>The open detail view of a row's relation, or null when the row is not expanded.</summary>
        public BaseView GetDetailView(int rowHandle, int relationIndex) { var d = ExpandedDetail(rowHandle); return d != null && details[rowHandle].Item2 == relationIndex ? d : null; }
        /// <summary>Grouping is kept on the columns (GroupIndex) but the stand-in shows only data rows, in order: a visible
        /// index is a row handle, no row has a parent group row or children; group expanding does nothing.</summary>
        public string GroupFormat { get; set; } = "{0}: [#image]{1} {2}";
        public List<GridColumn> GroupedColumns { get { return Columns.Where(c => c.GroupIndex >= 0).OrderBy(c => c.GroupIndex).ToList(); } }
        /// <summary>The designer writes the count before the grouped columns; the count itself comes from the columns.</summary>
        public int GroupCount { get { return GroupedColumns.Count; } set { } }
        public List<GridColumn> SortedColumns { get { return Columns.Where(c => c.SortOrder != DevExpress.Data.ColumnSortOrder.None).ToList(); } }
        public int GetVisibleRowHandle(int visibleIndex) { return IsValidRowHandle(visibleIndex) ? visibleIndex : DevExpress.XtraGrid.GridControl.InvalidRowHandle; }
        public int GetVisibleIndex(int rowHandle) { return IsValidRowHandle(rowHandle) ? rowHandle : -1; }
        public int GetParentRowHandle(int rowHandle) { return DevExpress.XtraGrid.GridControl.InvalidRowHandle; }
        public int GetChildRowCount(int rowHandle) { return 0; }
        public int GetChildRowHandle(int rowHandle, int childIndex) { return DevExpress.XtraGrid.GridControl.InvalidRowHandle; }
        public void ExpandAllGroups() { }
        public void SelectAll() { for (int i = 0; i < RowCount; i++) SelectRow(i); }
        public object GetFocusedValue() { return FocusedColumn == null ? null : GetFocusedRowCellValue(FocusedColumn); }
        public object FocusedValue { get { return GetFocusedValue(); } }
        public bool IsVisible { get { return GridControl != null && GridControl.Visible; } }
        public bool IsSizingState { get { return false; } }
        public ScrollVisibility VertScrollVisibility { get; set; }
        /// <summary>Conditional formats are not drawn by the stand-in: the lists keep what is added.</summary>
        public List<object> FormatConditions { get; } = new List<object>();
        public List<object> FormatRules { get; } = new List<object>();
        /// <summary>Expanding a master row opens its first relation's detail view; collapsing closes it.</summary>
        public void SetMasterRowExpanded(int rowHandle, bool expanded) { if (expanded) ExpandMasterRow(rowHandle); else if (details.Remove(rowHandle)) LayoutChanged(); }
        /// <summary>Groups are always shown expanded by the stand-in.</summary>
        public void SetRowExpanded(int rowHandle, bool expanded) { }
        public void ExpandGroupRow(int rowHandle) { }
        public void ClearFindFilter() { ApplyFindFilter(""); }
        public void UpdateSummary() { LayoutChanged(); }
        /// <summary>Whether detail views opened from this view take its settings (kept; the stand-in's detail views are plain).</summary>
        public bool SynchronizeClones { get; set; } = true;
        /// <summary>Whether a master row shows a detail view.</summary>
        public bool GetMasterRowExpanded(int rowHandle) { return ExpandedDetail(rowHandle) != null; }
        /// <summary>The column chooser: a window listing the columns; checking one shows it, unchecking hides it.</summary>
        public void ShowCustomization()
        {
            var f = new System.Windows.Forms.Form { Text = "Customization", Width = 240, Height = 320, ShowInTaskbar = false };
            var list = new System.Windows.Forms.CheckedListBox { Dock = System.Windows.Forms.DockStyle.Fill, CheckOnClick = true };
            var cols = Columns.Cast<GridColumn>().ToList();
            foreach (var c in cols) list.Items.Add(string.IsNullOrEmpty(c.Caption) ? c.FieldName : c.Caption, c.Visible);
            list.ItemCheck += (s, e) => cols[e.Index].Visible = e.NewValue == System.Windows.Forms.CheckState.Checked;
            f.Controls.Add(list);
            f.Show();
        }
    }
}
