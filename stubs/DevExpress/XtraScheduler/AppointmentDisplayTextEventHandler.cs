// Stand-in for the DevExpress library: DevExpress.XtraScheduler.AppointmentDisplayTextEventHandler.
using System;

namespace DevExpress.XtraScheduler
{
    public delegate void AppointmentDisplayTextEventHandler(object sender, AppointmentDisplayTextEventArgs e);
}
