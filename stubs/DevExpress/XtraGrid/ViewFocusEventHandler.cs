// Stand-in for the DevExpress library: DevExpress.XtraGrid.ViewFocusEventHandler.
namespace DevExpress.XtraGrid
{
    public delegate void ViewFocusEventHandler(object sender, ViewFocusEventArgs e);
}
