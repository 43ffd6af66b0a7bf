// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.HomeRibbonPage.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler page of the ribbon.</summary>
    public class HomeRibbonPage : DevExpress.XtraBars.Ribbon.RibbonPage { }
}
