// Stand-in for the DevExpress library: DevExpress.XtraScheduler.TimeInterval.
using System;

namespace DevExpress.XtraScheduler
{
    /// <summary>A span of time from Start to End.</summary>
    public class TimeInterval
    {
        public TimeInterval() { }
        public TimeInterval(DateTime start, DateTime end) { Start = start; End = end; }
        public DateTime Start { get; set; }
        public DateTime End { get; set; }
        public TimeSpan Duration { get { return End - Start; } }
        public bool IntersectsWith(DateTime start, DateTime end) { return start < End && end > Start || start == Start; }
    }
}
