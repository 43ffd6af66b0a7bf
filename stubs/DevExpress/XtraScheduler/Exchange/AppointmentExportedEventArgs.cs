// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Exchange.AppointmentExportedEventArgs.
using System;

namespace DevExpress.XtraScheduler.Exchange
{
    public class AppointmentExportedEventArgs : ExchangeAppointmentEventArgs { public AppointmentExportedEventArgs(Appointment apt) : base(apt) { } }
}
