// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.GroupByDateItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler check command of the ribbon.</summary>
    public class GroupByDateItem : DevExpress.XtraBars.BarCheckItem { }
}
