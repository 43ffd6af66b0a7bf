// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.GroupByResourceItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler check command of the ribbon.</summary>
    public class GroupByResourceItem : DevExpress.XtraBars.BarCheckItem { }
}
