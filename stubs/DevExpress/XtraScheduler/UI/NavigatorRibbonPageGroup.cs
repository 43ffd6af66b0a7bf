// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.NavigatorRibbonPageGroup.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler group of the ribbon.</summary>
    public class NavigatorRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup { }
}
