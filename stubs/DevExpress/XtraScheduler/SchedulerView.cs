// Stand-in for the DevExpress library: DevExpress.XtraScheduler.SchedulerView.
using System;

namespace DevExpress.XtraScheduler
{
    /// <summary>
    /// A plain settings holder; nothing shown reads these values.
    /// </summary>
    public class SchedulerView
    {
        public bool Enabled { get; set; } = true;
        public bool UseOptimizedScrolling { get; set; }
        public System.Collections.Generic.List<TimeRuler> TimeRulers { get; } = new System.Collections.Generic.List<TimeRuler>();
    }
}
