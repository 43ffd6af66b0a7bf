// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.SplitAppointmentItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler command button of the ribbon.</summary>
    public class SplitAppointmentItem : DevExpress.XtraBars.BarButtonItem { }
}
