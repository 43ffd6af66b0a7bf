// Stand-in for the DevExpress library: DevExpress.XtraScheduler.SchedulerViewRepository.
using System;

namespace DevExpress.XtraScheduler
{
    /// <summary>The views of a scheduler; the stand-in shows one plain list whatever the view.</summary>
    public class SchedulerViewRepository
    {
        public SchedulerView DayView { get; } = new SchedulerView(); public SchedulerView WorkWeekView { get; } = new SchedulerView();
        public SchedulerView GanttView { get; } = new SchedulerView(); public SchedulerView YearView { get; } = new SchedulerView();
        public SchedulerView WeekView { get; } = new SchedulerView(); public SchedulerView MonthView { get; } = new SchedulerView();
        public SchedulerView TimelineView { get; } = new SchedulerView();
    }
}
