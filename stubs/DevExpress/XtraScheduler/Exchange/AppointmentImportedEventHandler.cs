// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Exchange.AppointmentImportedEventHandler.
using System;

namespace DevExpress.XtraScheduler.Exchange
{
    public delegate void AppointmentImportedEventHandler(object sender, AppointmentImportedEventArgs e);
}
