// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.SwitchTimeScalesItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler command submenu of the ribbon.</summary>
    public class SwitchTimeScalesItem : DevExpress.XtraBars.BarSubItem { }
}
