// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Base.FocusedRowObjectChangedEventHandler.
namespace DevExpress.XtraGrid.Views.Base
{
    public delegate void FocusedRowObjectChangedEventHandler(object sender, FocusedRowObjectChangedEventArgs e);
}
