// Stand-in for the DevExpress library: DevExpress.XtraScheduler.AppointmentImportedEventArgs.
using System;

namespace DevExpress.XtraScheduler
{
    public class AppointmentImportedEventArgs : ExchangeAppointmentEventArgs { public AppointmentImportedEventArgs(Appointment apt) : base(apt) { } }
}
