// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.OptionsRibbonPageGroup.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler group of the ribbon.</summary>
    public class OptionsRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup { }
}
