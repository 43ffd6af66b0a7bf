// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.DeleteSeriesItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler command button of the ribbon.</summary>
    public class DeleteSeriesItem : DevExpress.XtraBars.BarButtonItem { }
}
