// Stand-in for the DevExpress library: DevExpress.XtraGrid.Columns.GridColumn.
using System;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Data;
using DevExpress.Utils;
using DevExpress.XtraGrid.Views.Base;

namespace DevExpress.XtraGrid.Columns
{
    /// <summary>A column of a view: the field it shows, its place, width and visibility, sorting and filter.</summary>
    public class GridColumn
    {
        int width = 75, visibleIndex = -1, sortIndex = -1, groupIndex = -1;
        ColumnSortOrder sortOrder;
        ColumnFilterInfo filterInfo = ColumnFilterInfo.Empty;
        string caption = "";

        public ColumnView View { get; internal set; }
        public string Name { get; set; } = "";
        public string FieldName { get; set; } = "";
        /// <summary>The type of an unbound column's values (CustomUnboundColumnData fills them).</summary>
        public System.Type UnboundDataType { get; set; }
        public object Tag { get; set; }
        public string Caption { get { return caption; } set { caption = value ?? ""; Changed(); } }
        /// <summary>The type of the field in the view's data source (a DataView/DataTable column), else object.</summary>
        public Type ColumnType
        {
            get
            {
                var view = View?.DataList as System.Data.DataView;
                return view != null && view.Table.Columns.Contains(FieldName) ? view.Table.Columns[FieldName].DataType : typeof(object);
            }
        }
        public string GetCaption() { return caption != "" ? caption : FieldName; }
        /// <summary>The caption the customization form's search matches (kept).</summary>
        public string CustomizationSearchCaption { get; set; } = "";

        public int ColumnHandle { get { return AbsoluteIndex; } }
        public int AbsoluteIndex { get { return View == null ? -1 : View.Columns.IndexOf(this); } }
        public int Width { get { return width; } set { int old = width; width = System.Math.Max(MinWidth, value); Changed(); if (old != width) View?.RaiseColumnWidthChanged(this); } }
        public int MinWidth { get; set; } = 20;
        public int VisibleWidth { get { return Visible ? width : 0; } }
        public void BestFit() { Width = System.Math.Max(MinWidth, GetCaption().Length * 8 + 16); }

        public DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum ShowButtonMode { get; set; }
        public bool Visible
        {
            get { return visibleIndex >= 0; }
            set
            {
                if (value == Visible) return;
                if (View == null) { visibleIndex = value ? 0 : -1; return; }
                VisibleIndex = value ? View.VisibleColumns.Count : -1;
            }
        }
        /// <summary>Place among the visible columns; -1 hides the column. The others move up or down.</summary>
        public int VisibleIndex
        {
            get { return visibleIndex; }
            set
            {
                if (View == null) { visibleIndex = value; return; }
                View.SetVisibleIndex(this, value);
            }
        }
        internal void SetVisibleIndexCore(int value) { visibleIndex = value; }

        public int SortIndex { get { return sortIndex; } set { sortIndex = value; Changed(); } }
        public ColumnSortOrder SortOrder
        {
            get { return sortOrder; }
            set { sortOrder = value; if (value == ColumnSortOrder.None) sortIndex = -1; else if (sortIndex < 0) sortIndex = 0; Changed(); }
        }
        public int GroupIndex { get { return groupIndex; } set { groupIndex = value; Changed(); } }
        /// <summary>Groups the view by this column after the columns grouped already.</summary>
        public void Group() { if (GroupIndex < 0) GroupIndex = View == null ? 0 : System.Linq.Enumerable.Count(View.Columns, c => c.GroupIndex >= 0); }
        public ColumnGroupInterval GroupInterval { get; set; }
        public ColumnSortMode SortMode { get; set; }
        public ColumnFilterInfo FilterInfo { get { return filterInfo; } set { filterInfo = value ?? ColumnFilterInfo.Empty; Changed(); } }
        public ColumnFilterMode FilterMode { get; set; }
        public FixedStyle Fixed { get; set; }

        public GridColumnSummaryItemCollection Summary { get; } = new GridColumnSummaryItemCollection();
        /// <summary>The column's first summary item, made when there is none.</summary>
        public GridColumnSummaryItem SummaryItem { get { if (Summary.Count == 0) Summary.Add(new GridColumnSummaryItem { FieldName = FieldName }); var item = Summary[0] as GridColumnSummaryItem ?? new GridColumnSummaryItem(); item.Column = this; return item; } }
        /// <summary>True when the column's cells can't be edited.</summary>
        public bool ReadOnly { get { return OptionsColumn.ReadOnly || !OptionsColumn.AllowEdit; } }
        public OptionsColumn OptionsColumn { get; } = new OptionsColumn();
        public OptionsColumnFilter OptionsFilter { get; } = new OptionsColumnFilter();
        public FormatInfo DisplayFormat { get; } = new FormatInfo();
        public AppearanceObject AppearanceCell { get; } = new AppearanceObject();
        public AppearanceObject AppearanceHeader { get; } = new AppearanceObject();
        public DevExpress.XtraEditors.Repository.RepositoryItem ColumnEdit { get; set; }

        /// <summary>Width that fits the caption and the longest cell text.</summary>
        public int GetBestWidth()
        {
            Font f = Control.DefaultFont;
            int w = TextRenderer.MeasureText(GetCaption(), f).Width;
            var grid = View as DevExpress.XtraGrid.Views.Grid.GridView;
            if (grid != null)
                for (int i = 0; i < grid.RowCount; i++) w = Math.Max(w, TextRenderer.MeasureText(grid.GetRowCellDisplayText(i, this), f).Width);
            return w + 12;
        }

        void Changed() { if (View != null) View.LayoutChanged(); }
        public string ToolTip { get; set; } = "";
        public System.Drawing.StringAlignment ImageAlignment { get; set; }
        public DevExpress.Utils.ImageOptions ImageOptions { get; } = new DevExpress.Utils.ImageOptions();
        /// <summary>An unbound column's type and expression (kept; the stand-in computes no expression).</summary>
        public DevExpress.Data.UnboundColumnType UnboundType { get; set; }
        public string UnboundExpression { get; set; } = "";
        public bool ShowUnboundExpressionMenu { get; set; }
        /// <summary>The field that orders the groups of this column (kept).</summary>
        public string FieldNameSortGroup { get; set; } = "";
    }
}
