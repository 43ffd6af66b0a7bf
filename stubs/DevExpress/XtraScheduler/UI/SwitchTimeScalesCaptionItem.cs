// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.SwitchTimeScalesCaptionItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler check command of the ribbon.</summary>
    public class SwitchTimeScalesCaptionItem : DevExpress.XtraBars.BarCheckItem { }
}
