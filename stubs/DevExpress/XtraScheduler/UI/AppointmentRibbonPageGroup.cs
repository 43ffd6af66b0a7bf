// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.AppointmentRibbonPageGroup.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler group of the ribbon.</summary>
    public class AppointmentRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup { }
}
