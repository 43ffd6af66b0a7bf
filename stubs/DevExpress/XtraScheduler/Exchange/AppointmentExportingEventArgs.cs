// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Exchange.AppointmentExportingEventArgs.
using System;

namespace DevExpress.XtraScheduler.Exchange
{
    public class AppointmentExportingEventArgs : ExchangeAppointmentEventArgs
    {
        public AppointmentExportingEventArgs(Appointment apt) : base(apt) { }
        public bool Cancel { get; set; }
    }
}
