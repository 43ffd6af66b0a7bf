// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.SwitchToWeekViewItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler check command of the ribbon.</summary>
    public class SwitchToWeekViewItem : DevExpress.XtraBars.BarCheckItem { }
}
