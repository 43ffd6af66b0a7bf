// Stand-in for the DevExpress library: DevExpress.Utils.ToolTipItem.
using System.Drawing;

namespace DevExpress.Utils
{
    public class ToolTipItem
    {
        public string Text { get; set; } = "";
        public Image Image { get; set; }
        public int LeftIndent { get; set; }
        public AppearanceObject Appearance { get; } = new AppearanceObject();
    }
}
