// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Exchange.AppointmentImportingEventHandler.
using System;

namespace DevExpress.XtraScheduler.Exchange
{
    public delegate void AppointmentImportingEventHandler(object sender, AppointmentImportingEventArgs e);
}
