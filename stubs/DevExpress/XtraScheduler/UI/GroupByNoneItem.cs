// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.GroupByNoneItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler check command of the ribbon.</summary>
    public class GroupByNoneItem : DevExpress.XtraBars.BarCheckItem { }
}
