// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.DeleteAppointmentsItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler command submenu of the ribbon.</summary>
    public class DeleteAppointmentsItem : DevExpress.XtraBars.BarSubItem { }
}
