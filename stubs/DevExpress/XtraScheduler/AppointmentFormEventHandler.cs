// Stand-in for the DevExpress library: DevExpress.XtraScheduler.AppointmentFormEventHandler.
using System;

namespace DevExpress.XtraScheduler
{
    public delegate void AppointmentFormEventHandler(object sender, AppointmentFormEventArgs e);
}
