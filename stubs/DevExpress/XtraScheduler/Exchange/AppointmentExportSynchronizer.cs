// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Exchange.AppointmentExportSynchronizer.
using System;

namespace DevExpress.XtraScheduler.Exchange
{
    public abstract class AppointmentExportSynchronizer : AppointmentSynchronizer { protected AppointmentExportSynchronizer(SchedulerStorage storage) : base(storage) { } }
}
