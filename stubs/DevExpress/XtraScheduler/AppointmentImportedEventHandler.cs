// Stand-in for the DevExpress library: DevExpress.XtraScheduler.AppointmentImportedEventHandler.
using System;

namespace DevExpress.XtraScheduler
{
    public delegate void AppointmentImportedEventHandler(object sender, AppointmentImportedEventArgs e);
}
