// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonStatusBar.
using System.Windows.Forms;

namespace DevExpress.XtraBars.Ribbon
{
    /// <summary>The ribbon form's status bar: a strip docked at the bottom.</summary>
    public class RibbonStatusBar : StatusStrip
    {
        public RibbonStatusBar() { Dock = DockStyle.Bottom; }
        public RibbonControl Ribbon { get; set; }
    }
}
