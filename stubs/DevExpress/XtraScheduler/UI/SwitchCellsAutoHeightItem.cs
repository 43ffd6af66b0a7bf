// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.SwitchCellsAutoHeightItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler check command of the ribbon.</summary>
    public class SwitchCellsAutoHeightItem : DevExpress.XtraBars.BarCheckItem { }
}
