// Stand-in for the DevExpress library: DevExpress.XtraNavBar.ViewInfo.NavBarViewInfo.
namespace DevExpress.XtraNavBar.ViewInfo
{
    /// <summary>The layout of a NavBarControl: where its groups' headers stand.</summary>
    public class NavBarViewInfo
    {
        readonly NavBarControl bar;
        internal NavBarViewInfo(NavBarControl bar) { this.bar = bar; }
        /// <summary>Scrolls the open group's links so that the link is shown.</summary>
        public void MakeLinkVisible(NavBarItemLink link) { bar.MakeLinkVisible(link); }
        /// <summary>The group's header bounds (empty for a hidden group).</summary>
        public NavGroupInfoArgs GetGroupInfo(NavBarGroup group) { return new NavGroupInfoArgs(group, bar.HeaderBounds(group)); }
    }
}
