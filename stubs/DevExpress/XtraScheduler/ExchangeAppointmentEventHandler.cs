// Stand-in for the DevExpress library: DevExpress.XtraScheduler.ExchangeAppointmentEventHandler.
using System;

namespace DevExpress.XtraScheduler
{
    public delegate void ExchangeAppointmentEventHandler(object sender, ExchangeAppointmentEventArgs e);
}
