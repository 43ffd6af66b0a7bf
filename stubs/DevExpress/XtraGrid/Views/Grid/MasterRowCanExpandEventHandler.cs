// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.MasterRowCanExpandEventHandler.
namespace DevExpress.XtraGrid.Views.Grid
{
    public delegate void MasterRowCanExpandEventHandler(object sender, MasterRowCanExpandEventArgs e);
}
