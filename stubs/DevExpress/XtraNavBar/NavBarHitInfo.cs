// Stand-in for the DevExpress library: DevExpress.XtraNavBar.NavBarHitInfo.
namespace DevExpress.XtraNavBar
{
    /// <summary>What lies under a point of a NavBarControl.</summary>
    public class NavBarHitInfo
    {
        public NavBarGroup Group { get; set; }
        public bool InGroup { get { return Group != null; } }
    }
}
