// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.NavElementEventArgs.
using System;

namespace DevExpress.XtraBars.Navigation
{
    public class NavElementEventArgs : EventArgs
    {
        public NavElementEventArgs(NavButton element) { Element = element; }
        public NavButton Element { get; }
    }
}
