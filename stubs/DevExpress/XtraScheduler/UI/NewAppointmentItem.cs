// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.NewAppointmentItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler command button of the ribbon.</summary>
    public class NewAppointmentItem : DevExpress.XtraBars.BarButtonItem { }
}
