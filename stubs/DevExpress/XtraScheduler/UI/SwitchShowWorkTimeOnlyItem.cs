// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.SwitchShowWorkTimeOnlyItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler check command of the ribbon.</summary>
    public class SwitchShowWorkTimeOnlyItem : DevExpress.XtraBars.BarCheckItem { }
}
