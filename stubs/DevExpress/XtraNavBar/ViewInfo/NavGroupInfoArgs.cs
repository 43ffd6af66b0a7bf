// Stand-in for the DevExpress library: DevExpress.XtraNavBar.ViewInfo.NavGroupInfoArgs.
namespace DevExpress.XtraNavBar.ViewInfo
{
    /// <summary>The layout of one group: its header's bounds.</summary>
    public class NavGroupInfoArgs
    {
        public NavGroupInfoArgs(NavBarGroup group, System.Drawing.Rectangle bounds) { Group = group; Bounds = bounds; }
        public NavBarGroup Group { get; }
        public System.Drawing.Rectangle Bounds { get; }
    }
}
