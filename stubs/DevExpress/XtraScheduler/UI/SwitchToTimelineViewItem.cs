// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.SwitchToTimelineViewItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler check command of the ribbon.</summary>
    public class SwitchToTimelineViewItem : DevExpress.XtraBars.BarCheckItem { }
}
