// Stand-in for the DevExpress library: DevExpress.XtraScheduler.AppointmentMappingInfo.
using System;

namespace DevExpress.XtraScheduler
{
    /// <summary>The data source columns the appointment properties are read from.</summary>
    public class AppointmentMappingInfo
    {
        public string AppointmentId { get; set; } = ""; public string AllDay { get; set; } = ""; public string Description { get; set; } = "";
        public string End { get; set; } = ""; public string Label { get; set; } = ""; public string Location { get; set; } = "";
        public string RecurrenceInfo { get; set; } = ""; public string ReminderInfo { get; set; } = ""; public string Start { get; set; } = "";
        public string Status { get; set; } = ""; public string Subject { get; set; } = ""; public string Type { get; set; } = ""; public string ResourceId { get; set; } = "";
    }
}
