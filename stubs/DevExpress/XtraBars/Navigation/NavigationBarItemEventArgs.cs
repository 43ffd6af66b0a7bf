// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.NavigationBarItemEventArgs.
using System;

namespace DevExpress.XtraBars.Navigation
{
    public class NavigationBarItemEventArgs : EventArgs
    {
        public NavigationBarItemEventArgs(NavigationBarItem item) { Item = item; }
        public NavigationBarItem Item { get; }
    }
}
