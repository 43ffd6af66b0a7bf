// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.PrintItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler command button of the ribbon.</summary>
    public class PrintItem : DevExpress.XtraBars.BarButtonItem { }
}
