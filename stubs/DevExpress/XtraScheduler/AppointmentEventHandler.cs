// Stand-in for the DevExpress library: DevExpress.XtraScheduler.AppointmentEventHandler.
using System;

namespace DevExpress.XtraScheduler
{
    public delegate void AppointmentEventHandler(object sender, AppointmentEventArgs e);
}
