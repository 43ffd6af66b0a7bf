// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.GotoTodayItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler command button of the ribbon.</summary>
    public class GotoTodayItem : DevExpress.XtraBars.BarButtonItem { }
}
