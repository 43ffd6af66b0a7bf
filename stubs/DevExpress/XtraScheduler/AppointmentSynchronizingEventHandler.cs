// Stand-in for the DevExpress library: DevExpress.XtraScheduler.AppointmentSynchronizingEventHandler.
using System;

namespace DevExpress.XtraScheduler
{
    public delegate void AppointmentSynchronizingEventHandler(object sender, AppointmentSynchronizingEventArgs e);
}
