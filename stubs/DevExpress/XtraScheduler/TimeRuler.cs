// Stand-in for the DevExpress library: DevExpress.XtraScheduler.TimeRuler.
using System;

namespace DevExpress.XtraScheduler
{
    /// <summary>A time ruler of a day view.</summary>
    public class TimeRuler { public string Caption { get; set; } = ""; }
}
