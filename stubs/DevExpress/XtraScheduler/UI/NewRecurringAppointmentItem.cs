// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.NewRecurringAppointmentItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler command button of the ribbon.</summary>
    public class NewRecurringAppointmentItem : DevExpress.XtraBars.BarButtonItem { }
}
