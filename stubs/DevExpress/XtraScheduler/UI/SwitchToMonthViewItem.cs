// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.SwitchToMonthViewItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler check command of the ribbon.</summary>
    public class SwitchToMonthViewItem : DevExpress.XtraBars.BarCheckItem { }
}
