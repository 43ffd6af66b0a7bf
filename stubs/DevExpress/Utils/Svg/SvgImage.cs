// Stand-in for the DevExpress library: DevExpress.Utils.Svg.SvgImage.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils.Svg
{
    [TypeConverter(typeof(SvgImageConverter))]
    public class SvgImage
    {
        /// <summary>The SVG document's text.</summary>
        public string Text { get; }
        public SvgImage(string text) { Text = text ?? ""; }
        public static SvgImage FromStream(System.IO.Stream stream)
        {
            using (System.IO.StreamReader r = new System.IO.StreamReader(stream)) return new SvgImage(r.ReadToEnd());
        }
        /// <summary>Width and height from the root element's attributes (0 when absent).</summary>
        public double Width { get { return Attr("width"); } }
        public double Height { get { return Attr("height"); } }
        double Attr(string name)
        {
            System.Text.RegularExpressions.Match m = System.Text.RegularExpressions.Regex.Match(Text, "<svg[^>]*\\s" + name + "=\"([0-9.]+)");
            double d;
            return m.Success && double.TryParse(m.Groups[1].Value, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, out d) ? d : 0;
        }
    }
}
