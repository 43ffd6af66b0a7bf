// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Outlook.Interop._AppointmentItem.
using System;

namespace DevExpress.XtraScheduler.Outlook.Interop
{
    /// <summary>An Outlook appointment item as the exchange classes see it.</summary>
    public interface _AppointmentItem
    {
        string Subject { get; set; }
        DateTime Start { get; set; }
        DateTime End { get; set; }
        OlBusyStatus BusyStatus { get; set; }
        OlSensitivity Sensitivity { get; set; }
        string EntryID { get; }
        bool IsRecurring { get; }
    }
}
