// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.CalendarToolsRibbonPageCategory.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>The ribbon page category shown for the scheduler's appointment tools.</summary>
    public class CalendarToolsRibbonPageCategory : DevExpress.XtraBars.Ribbon.RibbonPageCategory
    {
        public SchedulerControl Control { get; set; }
    }
}
