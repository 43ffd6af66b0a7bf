// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.DeleteOccurrenceItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler command button of the ribbon.</summary>
    public class DeleteOccurrenceItem : DevExpress.XtraBars.BarButtonItem { }
}
