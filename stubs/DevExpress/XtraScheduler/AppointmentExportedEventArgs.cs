// Stand-in for the DevExpress library: DevExpress.XtraScheduler.AppointmentExportedEventArgs.
using System;

namespace DevExpress.XtraScheduler
{
    public class AppointmentExportedEventArgs : ExchangeAppointmentEventArgs { public AppointmentExportedEventArgs(Appointment apt) : base(apt) { } }
}
