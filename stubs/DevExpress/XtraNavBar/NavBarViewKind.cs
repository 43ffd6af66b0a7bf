// Stand-in for the DevExpress library: DevExpress.XtraNavBar.NavBarViewKind.
namespace DevExpress.XtraNavBar
{
    public enum NavBarViewKind { Default, ExplorerBar, SideBar, NavigationPane, Skin }
}
