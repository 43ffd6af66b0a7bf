// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.ChangeAppointmentLabelItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler command submenu of the ribbon.</summary>
    public class ChangeAppointmentLabelItem : DevExpress.XtraBars.BarSubItem { }
}
