// Stand-in for GMap.NET: Google style pin markers (drawn, no bitmaps shipped) and text label markers.
using System;
using System.Drawing;
using System.Drawing.Drawing2D;

namespace GMap.NET.WindowsForms.Markers
{
    public enum GMarkerGoogleType
    {
        none = 0, arrow, blue, blue_small, blue_dot, blue_pushpin, brown_small, gray_small, green, green_small, green_dot,
        green_pushpin, green_big_go, green_small_start, yellow, yellow_small, yellow_dot, yellow_big_pause, yellow_pushpin,
        lightblue, lightblue_dot, lightblue_pushpin, orange, orange_small, orange_dot, orange_mountain, pink, pink_dot,
        pink_pushpin, purple, purple_small, purple_dot, purple_pushpin, red, red_small, red_dot, red_pushpin, red_big_stop,
        black_small, white_small, small_gray, small_purple, lightblue1Pushpin
    }

    public class GMarkerGoogle : GMapMarker
    {
        public GMarkerGoogle(PointLatLng p, GMarkerGoogleType type) : base(p)
        {
            Type = type;
            if (type != GMarkerGoogleType.none) SetBitmap(GetIcon(type));
        }
        public GMarkerGoogle(PointLatLng p, Bitmap bitmap) : base(p) { Type = GMarkerGoogleType.none; SetBitmap(bitmap); }

        GMarkerGoogleType type;
        public GMarkerGoogleType Type { get { return type; } set { type = value; if (value != GMarkerGoogleType.none) SetBitmap(GetIcon(value)); } }
        public Bitmap Bitmap { get; private set; }

        void SetBitmap(Bitmap b)
        {
            Bitmap = b;
            if (b == null) return;
            Size = b.Size;
            Offset = Type.ToString().Contains("dot") ? new Point(-b.Width / 2, -b.Height / 2) : new Point(-b.Width / 2, -b.Height);
        }

        public override void OnRender(Graphics g)
        {
            if (Bitmap != null) g.DrawImage(Bitmap, LocalArea);
        }

        /// <summary>The type whose name is given (any case); the default when none fits.</summary>
        public static GMarkerGoogleType GetGMarkerTypeByName(string name, GMarkerGoogleType defaultType = GMarkerGoogleType.red)
        {
            GMarkerGoogleType t;
            if (!string.IsNullOrEmpty(name) && Enum.TryParse(name.Trim(), true, out t)) return t;
            return defaultType;
        }

        public static Bitmap GetIcon(string name) { return GetIcon(GetGMarkerTypeByName(name)); }

        /// <summary>A pin in the colour that the type names; small types are smaller, dots are round.</summary>
        public static Bitmap GetIcon(GMarkerGoogleType type)
        {
            if (type == GMarkerGoogleType.none) return null;
            string n = type.ToString();
            // A type whose name holds no known colour falls back to a red pin here. Arrow, for
            // one, is drawn as a red pin, while GMap.NET shows a separate arrow image for that
            // type.
            Color c = Color.Red;
            foreach (string part in n.Split('_'))
            {
                Color k = Color.FromName(part == "lightblue" ? "LightBlue" : part);
                if (k.IsKnownColor) { c = k; break; }
            }
            bool small = n.Contains("small") || n.Contains("dot");
            int w = small ? 12 : 20, h = small ? 20 : 32;
            var bmp = new Bitmap(w, n.Contains("dot") ? w : h);
            using (var g = Graphics.FromImage(bmp))
            using (var fill = new SolidBrush(c))
            {
                g.SmoothingMode = SmoothingMode.AntiAlias;
                if (n.Contains("dot")) { g.FillEllipse(fill, 1, 1, w - 2, w - 2); g.DrawEllipse(Pens.Black, 1, 1, w - 2, w - 2); }
                else
                {
                    var pts = new[] { new PointF(w / 2f, h - 1), new PointF(1, w / 2f), new PointF(w - 1, w / 2f) };
                    g.FillPolygon(fill, pts);
                    g.FillEllipse(fill, 1, 1, w - 2, w - 2);
                    g.DrawEllipse(Pens.Black, 1, 1, w - 2, w - 2);
                    g.FillEllipse(Brushes.Black, w / 2f - 2, w / 2f - 2, 4, 4);
                }
            }
            return bmp;
        }
    }

    /// <summary>A marker that draws its text at its position.</summary>
    public class GMapMarkerLabel : GMapMarker
    {
        public GMapMarkerLabel(PointLatLng p, string text) : base(p)
        {
            Text = text; Font = new Font(FontFamily.GenericSansSerif, 9f); TextBrush = Brushes.Black;
            var s = System.Windows.Forms.TextRenderer.MeasureText(text ?? "", Font);
            Size = s; Offset = new Point(-s.Width / 2, -s.Height / 2);
        }
        public string Text { get; set; }
        /// <summary>The label's text (another name for Text).</summary>
        public string TextValue { get { return Text; } set { Text = value; } }
        public Font Font { get; set; }
        public Brush TextBrush { get; set; }
        public static readonly Brush DefaultFill = new SolidBrush(Color.FromArgb(155, Color.White));
        /// <summary>Background behind the text.</summary>
        public Brush Fill { get; set; } = DefaultFill;
        public override void OnRender(Graphics g)
        {
            if (Fill != null) g.FillRectangle(Fill, LocalArea);
            g.DrawString(Text ?? "", Font, TextBrush, LocalArea.Location);
        }
    }
}
