// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.CommonRibbonPageGroup.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler group of the ribbon.</summary>
    public class CommonRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup { }
}
