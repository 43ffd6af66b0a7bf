// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.ToggleRecurrenceItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler check command of the ribbon.</summary>
    public class ToggleRecurrenceItem : DevExpress.XtraBars.BarCheckItem { }
}
