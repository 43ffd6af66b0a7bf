// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.TimeScaleRibbonPageGroup.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler group of the ribbon.</summary>
    public class TimeScaleRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup { }
}
