// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.LayoutRibbonPageGroup.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler group of the ribbon.</summary>
    public class LayoutRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup { }
}
