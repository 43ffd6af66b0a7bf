// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Exchange.AppointmentExportingEventHandler.
using System;

namespace DevExpress.XtraScheduler.Exchange
{
    public delegate void AppointmentExportingEventHandler(object sender, AppointmentExportingEventArgs e);
}
