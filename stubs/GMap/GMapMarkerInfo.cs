// Stand-in for the GMap.NET build the project uses: GMapMarkerInfo, a marker with a text label beside
// an inner marker (the map's staff overlay).
using System.Drawing;

namespace GMap.NET.WindowsForms.Markers
{
    public class GMapMarkerInfo : GMapMarker
    {
        public GMapMarkerInfo(GMapMarker innerMarker, PointLatLng p, string text) : base(p)
        {
            InnerMarker = innerMarker; Text = text; Font = new Font(FontFamily.GenericSansSerif, 9f);
            var s = System.Windows.Forms.TextRenderer.MeasureText(text ?? "", Font);
            Size = s; Offset = new Point(8, -s.Height / 2);
        }
        public GMapMarker InnerMarker { get; }
        public string Text { get; set; }
        public Font Font { get; set; }
        /// <summary>Brush of the text.</summary>
        public Brush TextFill { get; set; } = Brushes.Black;
        /// <summary>Background behind the text.</summary>
        public Brush Fill { get; set; } = GMapMarkerLabel.DefaultFill;
        public override void OnRender(Graphics g)
        {
            if (InnerMarker != null) { InnerMarker.LocalPosition = LocalPosition; InnerMarker.OnRender(g); }
            if (Fill != null) g.FillRectangle(Fill, LocalArea);
            g.DrawString(Text ?? "", Font, TextFill, LocalArea.Location);
        }
    }
}
