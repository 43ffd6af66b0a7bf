// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.ViewZoomOutItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler command button of the ribbon.</summary>
    public class ViewZoomOutItem : DevExpress.XtraBars.BarButtonItem { }
}
