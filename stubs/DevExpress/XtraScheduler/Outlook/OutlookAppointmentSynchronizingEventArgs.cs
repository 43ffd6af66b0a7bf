// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Outlook.OutlookAppointmentSynchronizingEventArgs.
using System;
using DevExpress.XtraScheduler.Exchange;

namespace DevExpress.XtraScheduler.Outlook
{
    public class OutlookAppointmentSynchronizingEventArgs : AppointmentSynchronizingEventArgs
    {
        public OutlookAppointmentSynchronizingEventArgs(Appointment apt, DevExpress.XtraScheduler.Outlook.Interop._AppointmentItem olApt, SynchronizeOperation operation) : base(apt, operation) { OutlookAppointment = olApt; }
        public DevExpress.XtraScheduler.Outlook.Interop._AppointmentItem OutlookAppointment { get; }
    }
}
