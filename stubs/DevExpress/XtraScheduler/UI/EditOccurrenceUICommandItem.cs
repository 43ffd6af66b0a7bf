// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.EditOccurrenceUICommandItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler command button of the ribbon.</summary>
    public class EditOccurrenceUICommandItem : DevExpress.XtraBars.BarButtonItem { }
}
