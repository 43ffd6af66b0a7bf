// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.CalcPreviewTextEventHandler.
namespace DevExpress.XtraGrid.Views.Grid
{
    public delegate void CalcPreviewTextEventHandler(object sender, CalcPreviewTextEventArgs e);
}
