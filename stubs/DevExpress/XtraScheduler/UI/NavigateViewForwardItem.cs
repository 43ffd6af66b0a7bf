// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.NavigateViewForwardItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler command button of the ribbon.</summary>
    public class NavigateViewForwardItem : DevExpress.XtraBars.BarButtonItem { }
}
