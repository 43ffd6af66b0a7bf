// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.SwitchCompressWeekendItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler check command of the ribbon.</summary>
    public class SwitchCompressWeekendItem : DevExpress.XtraBars.BarCheckItem { }
}
