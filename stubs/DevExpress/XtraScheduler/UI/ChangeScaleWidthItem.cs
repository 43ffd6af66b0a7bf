// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.ChangeScaleWidthItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler command editor of the ribbon.</summary>
    public class ChangeScaleWidthItem : DevExpress.XtraBars.BarEditItem { public bool UseCommandCaption { get; set; } }
}
