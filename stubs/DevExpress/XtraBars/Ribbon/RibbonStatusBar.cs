// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonStatusBar.
using System.Windows.Forms;

namespace DevExpress.XtraBars.Ribbon
{
    /// <summary>The status bar at the bottom of a ribbon form.</summary>
    public class RibbonStatusBar : StatusStrip
    {
        public RibbonControl Ribbon { get; set; }
    }
}
