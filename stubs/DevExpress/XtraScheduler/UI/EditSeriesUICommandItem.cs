// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.EditSeriesUICommandItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler command button of the ribbon.</summary>
    public class EditSeriesUICommandItem : DevExpress.XtraBars.BarButtonItem { }
}
