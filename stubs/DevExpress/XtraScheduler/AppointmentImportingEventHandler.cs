// Stand-in for the DevExpress library: DevExpress.XtraScheduler.AppointmentImportingEventHandler.
using System;

namespace DevExpress.XtraScheduler
{
    public delegate void AppointmentImportingEventHandler(object sender, AppointmentImportingEventArgs e);
}
