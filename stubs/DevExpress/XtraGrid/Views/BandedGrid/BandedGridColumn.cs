// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn.
namespace DevExpress.XtraGrid.Views.BandedGrid
{
    public class BandedGridColumn : DevExpress.XtraGrid.Columns.GridColumn
    {
    }
}
