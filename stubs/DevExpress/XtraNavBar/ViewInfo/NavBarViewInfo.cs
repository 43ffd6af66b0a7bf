// Stand-in for the DevExpress library: DevExpress.XtraNavBar.ViewInfo.NavBarViewInfo.
namespace DevExpress.XtraNavBar.ViewInfo
{
    public class NavBarViewInfo
    {
        /// <summary>Scrolls a link into view; the stand-in draws no links, so nothing moves.</summary>
        public void MakeLinkVisible(NavBarItemLink link) { }
        /// <summary>The stand-in shows the active group over the whole control, with no header: its header bounds are empty, at the top.</summary>
        public NavGroupInfoArgs GetGroupInfo(NavBarGroup group) { return new NavGroupInfoArgs(group, System.Drawing.Rectangle.Empty); }
    }
}
