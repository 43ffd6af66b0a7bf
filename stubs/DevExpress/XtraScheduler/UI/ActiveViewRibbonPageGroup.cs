// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.ActiveViewRibbonPageGroup.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler group of the ribbon.</summary>
    public class ActiveViewRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup { }
}
