// Stand-in for the DevExpress library: DevExpress.XtraScheduler.SchedulerStorage.
using System;
using System.ComponentModel;

namespace DevExpress.XtraScheduler
{
    /// <summary>Holds the appointments and resources of a scheduler; RefreshData reads them from their data sources.</summary>
    public class SchedulerStorage : Component, ISupportInitialize
    {
        public SchedulerStorage() { Appointments.Owner = this; }
        public SchedulerStorage(IContainer container) : this() { container?.Add(this); }
        public AppointmentStorage Appointments { get; } = new AppointmentStorage();
        public ResourceStorage Resources { get; } = new ResourceStorage();
        /// <summary>
        /// In this stub AppointmentsChanged is raised only from Commit, when the edit form saves an
        /// appointment; DevExpress raises it whenever a stored appointment's properties change.
        /// </summary>
        public event PersistentObjectsEventHandler AppointmentsChanged;
        public event PersistentObjectsEventHandler AppointmentsInserted;
        public event PersistentObjectsEventHandler AppointmentsDeleted;
        /// <summary>
        /// This stub never raises ReminderAlert, since it has no timer, unlike DevExpress, which
        /// raises it when an appointment's reminder comes due.
        /// </summary>
        public event ReminderEventHandler ReminderAlert;
        public event PersistentObjectCancelEventHandler FilterAppointment;
        internal event EventHandler DataRefreshed;
        public void BeginInit() { }
        public void EndInit() { }
        public void RefreshData() { Appointments.Load(); Resources.Load(); DataRefreshed?.Invoke(this, EventArgs.Empty); }
        /// <summary>True when FilterAppointment does not hide the appointment.</summary>
        internal bool IsShown(Appointment a) { var e = new PersistentObjectCancelEventArgs(a); FilterAppointment?.Invoke(this, e); return !e.Cancel; }
        public void SetAppointmentId(Appointment apt, object id) { apt.Id = id; }
        public Resource CreateResource(object id, string caption) { return new Resource(id, caption); }
        static PersistentObjectsEventArgs Args(Appointment a) { var c = new PersistentObjectCollection(); c.Add(a); return new PersistentObjectsEventArgs(c); }
        /// <summary>Stores an edited appointment: a new one is added (AppointmentsInserted), a known one written back (AppointmentsChanged).</summary>
        internal void Commit(Appointment a)
        {
            bool isNew = !Appointments.Contains(a);
            Appointments.Write(a);
            if (isNew) { Appointments.Add(a); AppointmentsInserted?.Invoke(this, Args(a)); }
            else AppointmentsChanged?.Invoke(this, Args(a));
        }
        internal void RaiseDeleted(Appointment a) { AppointmentsDeleted?.Invoke(this, Args(a)); }
        public DevExpress.XtraScheduler.Exchange.AppointmentImportSynchronizer CreateOutlookImportSynchronizer() { return new DevExpress.XtraScheduler.Outlook.OutlookImportSynchronizer(this); }
        public DevExpress.XtraScheduler.Exchange.AppointmentExportSynchronizer CreateOutlookExportSynchronizer() { return new DevExpress.XtraScheduler.Outlook.OutlookExportSynchronizer(this); }
    }
}
