// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Outlook.Native.ParameterizedCalendarProvider.
using System;

namespace DevExpress.XtraScheduler.Outlook.Native
{
    /// <summary>Takes the outside calendar items of one interval.</summary>
    public class ParameterizedCalendarProvider : ICalendarProvider
    {
        public ParameterizedCalendarProvider(TimeInterval interval) { Interval = interval; }
        public TimeInterval Interval { get; }
    }
}
