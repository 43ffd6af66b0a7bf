// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.SwitchToDayViewItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler check command of the ribbon.</summary>
    public class SwitchToDayViewItem : DevExpress.XtraBars.BarCheckItem { }
}
