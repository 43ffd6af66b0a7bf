// Stand-in for the DevExpress library: DevExpress.XtraGrid.ColumnSortMode.
namespace DevExpress.XtraGrid
{
    public enum ColumnSortMode { Default, Value, DisplayText, Custom }
}
