// Stand-in for the DevExpress library: DevExpress.Skins.SkinColor.
using System.Drawing;

namespace DevExpress.Skins
{
    public class SkinColor
    {
        public Color BackColor { get; set; }
        public Color BackColor2 { get; set; }
        public Color ForeColor { get; set; }
    }
}
