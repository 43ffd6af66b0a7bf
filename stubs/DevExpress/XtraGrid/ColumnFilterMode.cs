// Stand-in for the DevExpress library: DevExpress.XtraGrid.ColumnFilterMode.
namespace DevExpress.XtraGrid
{
    public enum ColumnFilterMode { Value, DisplayText }
}
