// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.SwitchToWorkWeekViewItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler check command of the ribbon.</summary>
    public class SwitchToWorkWeekViewItem : DevExpress.XtraBars.BarCheckItem { }
}
