// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.PrintPageSetupItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler command button of the ribbon.</summary>
    public class PrintPageSetupItem : DevExpress.XtraBars.BarButtonItem { }
}
