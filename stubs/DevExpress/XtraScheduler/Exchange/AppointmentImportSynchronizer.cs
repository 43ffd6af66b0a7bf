// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Exchange.AppointmentImportSynchronizer.
using System;

namespace DevExpress.XtraScheduler.Exchange
{
    public abstract class AppointmentImportSynchronizer : AppointmentSynchronizer { protected AppointmentImportSynchronizer(SchedulerStorage storage) : base(storage) { } }
}
