// Stand-in for the DevExpress library: DevExpress.XtraBars.BarStaticItem.
using DevExpress.Utils;

namespace DevExpress.XtraBars
{
    public class BarStaticItem : BarItem
    {
        public BarItemAppearances ItemAppearance { get; } = new BarItemAppearances();
        public bool AllowFocus { get; set; } = true;
        public BarStaticItemSize AutoSize { get; set; } = BarStaticItemSize.Content;
        public System.Drawing.StringAlignment TextAlignment { get; set; }
        public int Width { get; set; }
    }
}
