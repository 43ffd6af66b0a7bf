// Stand-in for the DevExpress library: DevExpress.XtraScheduler.AppointmentExportingEventArgs.
using System;

namespace DevExpress.XtraScheduler
{
    public class AppointmentExportingEventArgs : ExchangeAppointmentEventArgs
    {
        public AppointmentExportingEventArgs(Appointment apt) : base(apt) { }
        public bool Cancel { get; set; }
    }
}
