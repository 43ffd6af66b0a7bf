// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Exchange.AppointmentSynchronizedEventHandler.
using System;

namespace DevExpress.XtraScheduler.Exchange
{
    public delegate void AppointmentSynchronizedEventHandler(object sender, AppointmentSynchronizedEventArgs e);
}
