// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Base.RowObjectEventHandler.
namespace DevExpress.XtraGrid.Views.Base
{
    public delegate void RowObjectEventHandler(object sender, RowObjectEventArgs e);
}
