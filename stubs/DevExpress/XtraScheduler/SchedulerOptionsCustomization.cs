// Stand-in for the DevExpress library: DevExpress.XtraScheduler.SchedulerOptionsCustomization.
using System;

namespace DevExpress.XtraScheduler
{
    public class SchedulerOptionsCustomization { public UsedAppointmentType AllowInplaceEditor { get; set; } = UsedAppointmentType.All; }
}
