// Stand-in for the DevExpress library: DevExpress.XtraScheduler.SchedulerControl.
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace DevExpress.XtraScheduler
{
    /// <summary>A plain scheduler: lists the storage's shown appointments of the interval from Start (one week; a month
    /// in month view); a double click edits one, a double click on empty space creates one.</summary>
    public class SchedulerControl : ListBox, ISupportInitialize
    {
        SchedulerStorage storage;
        DateTime start = DateTime.Today;
        public event AppointmentDisplayTextEventHandler InitAppointmentDisplayText;
        public event AppointmentEventHandler InitNewAppointment;
        public event AppointmentFormEventHandler EditAppointmentFormShowing;
        public SchedulerControl() { IntegralHeight = false; }
        public void BeginInit() { }
        public void EndInit() { }
        public SchedulerStorage DataStorage { get { return storage; } set { if (storage != null) storage.DataRefreshed -= OnRefreshed; storage = value; if (storage != null) storage.DataRefreshed += OnRefreshed; RefreshData(); } }
        public SchedulerStorage Storage { get { return storage; } set { DataStorage = value; } }
        public DateTime Start { get { return start; } set { start = value.Date; RefreshData(); StartChanged?.Invoke(this, EventArgs.Empty); } }
        /// <summary>Raised when Start is set (a date navigator of the scheduler shows it).</summary>
        internal event EventHandler StartChanged;
        public SchedulerViewType ActiveViewType { get; set; } = SchedulerViewType.Day;
        public SchedulerGroupType GroupType { get; set; }
        public object MenuManager { get; set; }
        public SchedulerViewRepository Views { get; } = new SchedulerViewRepository();
        public SchedulerOptionsCustomization OptionsCustomization { get; } = new SchedulerOptionsCustomization();
        public TimeInterval ShownInterval { get { return new TimeInterval(start, ActiveViewType == SchedulerViewType.Month ? start.AddMonths(1) : start.AddDays(7)); } }
        void OnRefreshed(object sender, EventArgs e) { RefreshData(); }
        /// <summary>Lists again the appointments of the shown interval that FilterAppointment lets through.</summary>
        public void RefreshData()
        {
            Items.Clear();
            if (storage == null) return;
            var iv = ShownInterval;
            foreach (var a in storage.Appointments)
            {
                if (!iv.IntersectsWith(a.Start, a.End) || !storage.IsShown(a)) continue;
                var e = new AppointmentDisplayTextEventArgs(a, a.Subject);
                InitAppointmentDisplayText?.Invoke(this, e);
                Items.Add(new Entry(a, string.Format("{0:g} - {1:g}  {2}", a.Start, a.End, e.Text)));
            }
        }
        class Entry { public Appointment A; string text; public Entry(Appointment a, string t) { A = a; text = t; } public override string ToString() { return text; } }
        /// <summary>Raises EditAppointmentFormShowing; unless the handler shows a form itself, the stand-in's plain form opens.</summary>
        public void ShowEditAppointmentForm(Appointment apt) { ShowForm(apt, false); }
        public void CreateNewAppointment()
        {
            var a = new Appointment { Start = DateTime.Now.Date.AddHours(DateTime.Now.Hour), End = DateTime.Now.Date.AddHours(DateTime.Now.Hour + 1) };
            InitNewAppointment?.Invoke(this, new AppointmentEventArgs(a));
            ShowForm(a, false);
        }
        void ShowForm(Appointment apt, bool recurrence)
        {
            var e = new AppointmentFormEventArgs(apt, recurrence);
            EditAppointmentFormShowing?.Invoke(this, e);
            if (e.Handled) { RefreshData(); return; }
            using (var f = new DevExpress.XtraScheduler.UI.AppointmentForm(this, apt, recurrence)) f.ShowDialog(FindForm());
            RefreshData();
        }
        protected override void OnDoubleClick(EventArgs e)
        {
            base.OnDoubleClick(e);
            if (SelectedItem is Entry en) ShowEditAppointmentForm(en.A); else CreateNewAppointment();
        }
    }
}
