// Stand-in for GMap.NET: a marker's tooltip settings (font and text format). GMapControl draws the
// tooltip text of a marker; these keep what the program sets.
using System.Drawing;

namespace GMap.NET.WindowsForms.ToolTips
{
    public class GMapToolTip
    {
        public static readonly Font DefaultFont = new Font(FontFamily.GenericSansSerif, 14, FontStyle.Bold, GraphicsUnit.Pixel);

        public GMapToolTip(GMapMarker marker)
        {
            Marker = marker;
            Font = DefaultFont;
            Format = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center };
        }

        public GMapMarker Marker { get; set; }
        public Font Font { get; set; }
        public StringFormat Format { get; set; }
    }
}
