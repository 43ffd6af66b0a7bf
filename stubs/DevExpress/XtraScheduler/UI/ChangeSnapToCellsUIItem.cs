// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.ChangeSnapToCellsUIItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A scheduler command submenu of the ribbon.</summary>
    public class ChangeSnapToCellsUIItem : DevExpress.XtraBars.BarSubItem { }
}
