// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Base.RowAllowEventHandler.
namespace DevExpress.XtraGrid.Views.Base
{
    public delegate void RowAllowEventHandler(object sender, RowAllowEventArgs e);
}
