// Stand-in for the DevExpress library: DevExpress.XtraNavBar.ViewInfo.NavBarViewInfo.
namespace DevExpress.XtraNavBar.ViewInfo
{
    public class NavBarViewInfo
    {
        /// <summary>Scrolls a link into view; the stand-in draws no links, so nothing moves.</summary>
        public void MakeLinkVisible(NavBarItemLink link) { }
    }
}
