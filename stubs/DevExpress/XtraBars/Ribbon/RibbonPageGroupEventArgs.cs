// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs.
using System;

namespace DevExpress.XtraBars.Ribbon
{
    public class RibbonPageGroupEventArgs : EventArgs
    {
        public RibbonPageGroupEventArgs(RibbonPageGroup pageGroup) { PageGroup = pageGroup; }
        public RibbonPageGroup PageGroup { get; }
    }
}
