// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Exchange.ExchangeAppointmentEventHandler.
using System;

namespace DevExpress.XtraScheduler.Exchange
{
    public delegate void ExchangeAppointmentEventHandler(object sender, ExchangeAppointmentEventArgs e);
}
