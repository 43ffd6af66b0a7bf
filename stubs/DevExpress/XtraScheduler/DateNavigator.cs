// Stand-in for the DevExpress library: DevExpress.XtraScheduler.DateNavigator.
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace DevExpress.XtraScheduler
{
    /// <summary>A month calendar that shows its scheduler's Start and moves it to the picked date.</summary>
    public class DateNavigator : MonthCalendar, ISupportInitialize
    {
        public DateNavigator() { MaxSelectionCount = 1; }
        public void BeginInit() { }
        public void EndInit() { }
        public DevExpress.XtraEditors.Repository.RepositoryItemDateEdit CalendarTimeProperties { get; } = new DevExpress.XtraEditors.Repository.RepositoryItemDateEdit();
        public Padding CellPadding { get; set; }
        SchedulerControl scheduler;
        /// <summary>The scheduler whose Start the navigator shows (its month, the day selected) and sets when a day is picked.</summary>
        public SchedulerControl SchedulerControl
        {
            get { return scheduler; }
            set
            {
                if (scheduler != null) scheduler.StartChanged -= OnStartChanged;
                scheduler = value;
                if (scheduler != null) { scheduler.StartChanged += OnStartChanged; OnStartChanged(scheduler, EventArgs.Empty); }
            }
        }
        void OnStartChanged(object sender, EventArgs e) { if (SelectionStart.Date != scheduler.Start) SetDate(scheduler.Start); }
        public DateTime DateTime { get { return SelectionStart; } set { SetDate(value); } }
        public object EditValue { get { return SelectionStart; } set { if (value is DateTime d) SetDate(d); } }
        public new DayOfWeek FirstDayOfWeek { get { return (DayOfWeek)(((int)base.FirstDayOfWeek + 1) % 7); } set { base.FirstDayOfWeek = (Day)(((int)value + 6) % 7); } }
        protected override void OnDateSelected(DateRangeEventArgs e) { base.OnDateSelected(e); if (SchedulerControl != null) SchedulerControl.Start = e.Start; }
    }
}
