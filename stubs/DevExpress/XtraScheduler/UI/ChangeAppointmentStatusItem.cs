// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.ChangeAppointmentStatusItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler command submenu of the ribbon.</summary>
    public class ChangeAppointmentStatusItem : DevExpress.XtraBars.BarSubItem { }
}
