// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Exchange.AppointmentSynchronizingEventHandler.
using System;

namespace DevExpress.XtraScheduler.Exchange
{
    public delegate void AppointmentSynchronizingEventHandler(object sender, AppointmentSynchronizingEventArgs e);
}
