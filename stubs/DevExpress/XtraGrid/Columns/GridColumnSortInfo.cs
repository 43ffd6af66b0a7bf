// Stand-in for the DevExpress library: DevExpress.XtraGrid.Columns.GridColumnSortInfo.

namespace DevExpress.XtraGrid.Columns
{
    /// <summary>A column's sort order; made, it sorts the column.</summary>
    public class GridColumnSortInfo
    {
        public GridColumnSortInfo(GridColumn column, DevExpress.Data.ColumnSortOrder sortOrder) { Column = column; SortOrder = sortOrder; if (column != null) column.SortOrder = sortOrder; }
        public GridColumn Column { get; }
        public DevExpress.Data.ColumnSortOrder SortOrder { get; }
    }
}
