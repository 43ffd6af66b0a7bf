// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.SaveScheduleItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler command button of the ribbon.</summary>
    public class SaveScheduleItem : DevExpress.XtraBars.BarButtonItem { }
}
