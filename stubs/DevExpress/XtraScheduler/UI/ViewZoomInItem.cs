// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.ViewZoomInItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler command button of the ribbon.</summary>
    public class ViewZoomInItem : DevExpress.XtraBars.BarButtonItem { }
}
