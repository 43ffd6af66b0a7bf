// Stand-in for the DevExpress library: DevExpress.XtraScheduler.AppointmentExportedEventHandler.
using System;

namespace DevExpress.XtraScheduler
{
    public delegate void AppointmentExportedEventHandler(object sender, AppointmentExportedEventArgs e);
}
