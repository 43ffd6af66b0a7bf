// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.AppointmentRibbonPage.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler page of the ribbon.</summary>
    public class AppointmentRibbonPage : DevExpress.XtraBars.Ribbon.RibbonPage { }
}
