// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Outlook.OutlookAppointmentExportingEventArgs.
using System;
using DevExpress.XtraScheduler.Exchange;

namespace DevExpress.XtraScheduler.Outlook
{
    public class OutlookAppointmentExportingEventArgs : AppointmentExportingEventArgs
    {
        public OutlookAppointmentExportingEventArgs(Appointment apt, DevExpress.XtraScheduler.Outlook.Interop._AppointmentItem olApt) : base(apt) { OutlookAppointment = olApt; }
        public DevExpress.XtraScheduler.Outlook.Interop._AppointmentItem OutlookAppointment { get; }
    }
}
