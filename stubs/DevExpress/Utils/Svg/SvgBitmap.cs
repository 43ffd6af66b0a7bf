// Stand-in for the DevExpress library: DevExpress.Utils.Svg.SvgBitmap.
using System;
using System.Drawing;

namespace DevExpress.Utils.Svg
{
    /// <summary>Renders an SVG image to a bitmap of its size times the scale (the stand-in draws no vector content).</summary>
    public class SvgBitmap
    {
        public SvgBitmap(SvgImage image) { Image = image; }
        public SvgImage Image { get; }
        public SvgImage SvgImage { get { return Image; } }
        public static SvgBitmap FromFile(string path) { using (var s = System.IO.File.OpenRead(path)) return new SvgBitmap(new SvgImage(s)); }
        public Image Render(SvgPalette palette, double scaleFactor, DefaultBoolean antiAlias, DefaultBoolean highQuality)
        {
            int w = Math.Max(1, (int)Math.Round((Image?.Width > 0 ? Image.Width : 16) * scaleFactor));
            int h = Math.Max(1, (int)Math.Round((Image?.Height > 0 ? Image.Height : 16) * scaleFactor));
            return new Bitmap(w, h);
        }
    }
}
