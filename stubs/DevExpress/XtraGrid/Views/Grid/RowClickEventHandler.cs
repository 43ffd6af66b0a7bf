// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.RowClickEventHandler.
namespace DevExpress.XtraGrid.Views.Grid
{
    public delegate void RowClickEventHandler(object sender, RowClickEventArgs e);
}
