// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.ArrangeRibbonPageGroup.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler group of the ribbon.</summary>
    public class ArrangeRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup { }
}
