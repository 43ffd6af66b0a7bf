// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.GroupByRibbonPageGroup.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler group of the ribbon.</summary>
    public class GroupByRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup { }
}
