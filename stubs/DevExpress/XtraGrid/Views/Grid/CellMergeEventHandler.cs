// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.CellMergeEventHandler.
namespace DevExpress.XtraGrid.Views.Grid
{
    public delegate void CellMergeEventHandler(object sender, CellMergeEventArgs e);
}
