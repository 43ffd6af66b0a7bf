// Stand-in for the DevExpress library: DevExpress.XtraNavBar.ViewInfo.NavBarDragDropEventHandler.
namespace DevExpress.XtraNavBar.ViewInfo
{
    public delegate void NavBarDragDropEventHandler(object sender, NavBarDragDropEventArgs e);
}
