// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.SwitchToGanttViewItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler check command of the ribbon.</summary>
    public class SwitchToGanttViewItem : DevExpress.XtraBars.BarCheckItem { }
}
