// Stand-in for the DevExpress library: DevExpress.XtraVerticalGrid.Events.CellValueChangedEventHandler.
namespace DevExpress.XtraVerticalGrid.Events
{
    public delegate void CellValueChangedEventHandler(object sender, CellValueChangedEventArgs e);
}
