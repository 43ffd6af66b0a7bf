// Stand-in for the DevExpress library: DevExpress.Utils.AppearanceObject.
using System.Drawing;

namespace DevExpress.Utils
{
    public class AppearanceObject
    {
        public Color BackColor { get; set; }
        public Color BackColor2 { get; set; }
        public Color ForeColor { get; set; }
        public Font Font { get; set; } = System.Windows.Forms.Control.DefaultFont;
        public TextOptions TextOptions { get; } = new TextOptions();
    }
}
