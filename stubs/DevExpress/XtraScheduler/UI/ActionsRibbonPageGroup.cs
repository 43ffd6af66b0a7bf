// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.ActionsRibbonPageGroup.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler group of the ribbon.</summary>
    public class ActionsRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup { }
}
