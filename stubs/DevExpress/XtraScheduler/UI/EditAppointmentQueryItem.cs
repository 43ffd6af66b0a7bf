// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.EditAppointmentQueryItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler command submenu of the ribbon.</summary>
    public class EditAppointmentQueryItem : DevExpress.XtraBars.BarSubItem { }
}
