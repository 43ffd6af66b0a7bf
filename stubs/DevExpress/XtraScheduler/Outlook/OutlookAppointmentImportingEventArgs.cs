// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Outlook.OutlookAppointmentImportingEventArgs.
using System;
using DevExpress.XtraScheduler.Exchange;

namespace DevExpress.XtraScheduler.Outlook
{
    public class OutlookAppointmentImportingEventArgs : AppointmentImportingEventArgs
    {
        public OutlookAppointmentImportingEventArgs(Appointment apt, DevExpress.XtraScheduler.Outlook.Interop._AppointmentItem olApt) : base(apt) { OutlookAppointment = olApt; }
        public DevExpress.XtraScheduler.Outlook.Interop._AppointmentItem OutlookAppointment { get; }
    }
}
