// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.NavigateViewBackwardItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler command button of the ribbon.</summary>
    public class NavigateViewBackwardItem : DevExpress.XtraBars.BarButtonItem { }
}
