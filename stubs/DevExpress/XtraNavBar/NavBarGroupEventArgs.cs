// Stand-in for the DevExpress library: DevExpress.XtraNavBar.NavBarGroupEventArgs.
using System;

namespace DevExpress.XtraNavBar
{
    public class NavBarGroupEventArgs : EventArgs
    {
        public NavBarGroupEventArgs(NavBarGroup group) { Group = group; }
        public NavBarGroup Group { get; }
    }
}
