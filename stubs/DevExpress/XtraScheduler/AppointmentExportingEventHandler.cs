// Stand-in for the DevExpress library: DevExpress.XtraScheduler.AppointmentExportingEventHandler.
using System;

namespace DevExpress.XtraScheduler
{
    public delegate void AppointmentExportingEventHandler(object sender, AppointmentExportingEventArgs e);
}
