// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.PrintPreviewItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler command button of the ribbon.</summary>
    public class PrintPreviewItem : DevExpress.XtraBars.BarButtonItem { }
}
