// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonMiniToolbar.
using System.ComponentModel;

namespace DevExpress.XtraBars.Ribbon
{
    /// <summary>A small floating toolbar; the stand-in keeps its item links.</summary>
    public class RibbonMiniToolbar : Component
    {
        public RibbonMiniToolbar() { }
        public RibbonMiniToolbar(IContainer container) { container?.Add(this); }
        public BarItemLinkCollection ItemLinks { get; } = new BarItemLinkCollection();
    }
}
