// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Exchange.AppointmentExportedEventHandler.
using System;

namespace DevExpress.XtraScheduler.Exchange
{
    public delegate void AppointmentExportedEventHandler(object sender, AppointmentExportedEventArgs e);
}
