// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.ViewRibbonPage.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler page of the ribbon.</summary>
    public class ViewRibbonPage : DevExpress.XtraBars.Ribbon.RibbonPage { }
}
