// Stand-in for the DevExpress library: DevExpress.XtraScheduler.AppointmentStatus.
using System;

namespace DevExpress.XtraScheduler
{
    public class AppointmentStatus
    {
        public AppointmentStatus(AppointmentStatusType type, string displayName) { Type = type; DisplayName = displayName; }
        public AppointmentStatusType Type { get; }
        public string DisplayName { get; set; }
    }
}
