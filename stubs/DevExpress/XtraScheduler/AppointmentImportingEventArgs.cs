// Stand-in for the DevExpress library: DevExpress.XtraScheduler.AppointmentImportingEventArgs.
using System;

namespace DevExpress.XtraScheduler
{
    public class AppointmentImportingEventArgs : ExchangeAppointmentEventArgs
    {
        public AppointmentImportingEventArgs(Appointment apt) : base(apt) { }
        public bool Cancel { get; set; }
    }
}
