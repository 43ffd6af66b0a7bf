// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.RowCellStyleEventHandler.
namespace DevExpress.XtraGrid.Views.Grid
{
    public delegate void RowCellStyleEventHandler(object sender, RowCellStyleEventArgs e);
}
