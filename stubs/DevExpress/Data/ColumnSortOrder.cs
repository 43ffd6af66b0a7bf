// Stand-in for the DevExpress library: DevExpress.Data.ColumnSortOrder.
namespace DevExpress.Data
{
    public enum ColumnSortOrder { None, Ascending, Descending }
}
