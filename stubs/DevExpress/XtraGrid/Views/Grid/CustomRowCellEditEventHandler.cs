// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventHandler.
namespace DevExpress.XtraGrid.Views.Grid
{
    public delegate void CustomRowCellEditEventHandler(object sender, CustomRowCellEditEventArgs e);
}
