// Stand-in for the DevExpress library: DevExpress.XtraBars.BarButtonGroup.
namespace DevExpress.XtraBars
{
    /// <summary>A group of bar items shown side by side.</summary>
    public class BarButtonGroup : BarItem
    {
        public BarItemLinkCollection ItemLinks { get; } = new BarItemLinkCollection();
    }
}
