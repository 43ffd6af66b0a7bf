// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.FileRibbonPage.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler page of the ribbon.</summary>
    public class FileRibbonPage : DevExpress.XtraBars.Ribbon.RibbonPage { }
}
