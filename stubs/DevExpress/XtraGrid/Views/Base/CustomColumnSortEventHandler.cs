// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Base.CustomColumnSortEventHandler.
namespace DevExpress.XtraGrid.Views.Base
{
    public delegate void CustomColumnSortEventHandler(object sender, CustomColumnSortEventArgs e);
}
