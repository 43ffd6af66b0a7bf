// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Exchange.AppointmentImportingEventArgs.
using System;

namespace DevExpress.XtraScheduler.Exchange
{
    public class AppointmentImportingEventArgs : ExchangeAppointmentEventArgs
    {
        public AppointmentImportingEventArgs(Appointment apt) : base(apt) { }
        public bool Cancel { get; set; }
    }
}
