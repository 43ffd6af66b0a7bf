// Stand-in for the DevExpress library: DevExpress.XtraBars.BarStaticItem.
using DevExpress.Utils;

namespace DevExpress.XtraBars
{
    public class BarStaticItem : BarItem
    {
        public BarItemAppearances ItemAppearance { get; } = new BarItemAppearances();
    }
}
