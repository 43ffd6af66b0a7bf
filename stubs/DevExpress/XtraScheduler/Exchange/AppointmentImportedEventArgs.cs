// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Exchange.AppointmentImportedEventArgs.
using System;

namespace DevExpress.XtraScheduler.Exchange
{
    public class AppointmentImportedEventArgs : ExchangeAppointmentEventArgs { public AppointmentImportedEventArgs(Appointment apt) : base(apt) { } }
}
