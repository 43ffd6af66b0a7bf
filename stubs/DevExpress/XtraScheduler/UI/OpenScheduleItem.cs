// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.OpenScheduleItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler command button of the ribbon.</summary>
    public class OpenScheduleItem : DevExpress.XtraBars.BarButtonItem { }
}
