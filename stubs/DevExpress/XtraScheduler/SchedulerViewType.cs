// Stand-in for the DevExpress library: DevExpress.XtraScheduler.SchedulerViewType.
using System;

namespace DevExpress.XtraScheduler
{
    public enum SchedulerViewType { Day, Week, Month, Timeline, WorkWeek, Gantt, FullWeek, Year, Agenda }
}
