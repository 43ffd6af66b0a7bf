// Stand-in for the DevExpress library: DevExpress.XtraNavBar.NavBarGroupCollection.
using System.Collections.Generic;

namespace DevExpress.XtraNavBar
{
    /// <summary>The groups of a NavBarControl; Add returns the group added.</summary>
    public class NavBarGroupCollection : List<NavBarGroup>
    {
        public new NavBarGroup Add(NavBarGroup group) { base.Add(group); return group; }
    }
}
