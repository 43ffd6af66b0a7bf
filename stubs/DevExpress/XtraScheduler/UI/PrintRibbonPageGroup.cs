// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.PrintRibbonPageGroup.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler group of the ribbon.</summary>
    public class PrintRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup { }
}
