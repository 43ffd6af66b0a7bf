// Stand-in for the DevExpress library: DevExpress.Utils.VisualEffects.BadgeProperties.
using System.Drawing;

namespace DevExpress.Utils.VisualEffects
{
    public class BadgeProperties
    {
        public string Text { get; set; } = "";
        public ContentAlignment Location { get; set; } = ContentAlignment.TopRight;
    }
}
