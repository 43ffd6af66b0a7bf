// Stand-in for the DevExpress library: DevExpress.XtraScheduler.AppointmentSynchronizedEventHandler.
using System;

namespace DevExpress.XtraScheduler
{
    public delegate void AppointmentSynchronizedEventHandler(object sender, AppointmentSynchronizedEventArgs e);
}
