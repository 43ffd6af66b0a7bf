// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.NavigationPageEventArgs.
using System;

namespace DevExpress.XtraBars.Navigation
{
    public class NavigationPageEventArgs : EventArgs
    {
        public NavigationPageEventArgs(NavigationPageBase page) { Page = page; }
        public NavigationPageBase Page { get; }
    }
}
