// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Outlook.ICalendarProvider.
using System;

namespace DevExpress.XtraScheduler.Outlook
{
    /// <summary>Chooses which outside calendar items an exchange takes.</summary>
    public interface ICalendarProvider { TimeInterval Interval { get; } }
}
