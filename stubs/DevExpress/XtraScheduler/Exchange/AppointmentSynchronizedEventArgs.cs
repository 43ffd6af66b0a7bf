// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Exchange.AppointmentSynchronizedEventArgs.
using System;

namespace DevExpress.XtraScheduler.Exchange
{
    public class AppointmentSynchronizedEventArgs : ExchangeAppointmentEventArgs { public AppointmentSynchronizedEventArgs(Appointment apt) : base(apt) { } }
}
