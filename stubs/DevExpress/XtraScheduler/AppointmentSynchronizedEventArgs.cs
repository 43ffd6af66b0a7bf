// Stand-in for the DevExpress library: DevExpress.XtraScheduler.AppointmentSynchronizedEventArgs.
using System;

namespace DevExpress.XtraScheduler
{
    public class AppointmentSynchronizedEventArgs : ExchangeAppointmentEventArgs { public AppointmentSynchronizedEventArgs(Appointment apt) : base(apt) { } }
}
