// Stand-in for the DevExpress library: DevExpress.Utils.Svg.SvgImage (keeps the image data, draws nothing).
using System.ComponentModel;

namespace DevExpress.Utils.Svg
{
    [TypeConverter(typeof(SvgImageConverter))]
    public class SvgImage
    {
        public SvgImage() : this("") { }
        public SvgImage(System.IO.Stream stream) { using (var ms = new System.IO.MemoryStream()) { stream.CopyTo(ms); Data = ms.ToArray(); } Text = System.Text.Encoding.UTF8.GetString(Data); }
        public SvgImage(string text) { Text = text ?? ""; Data = System.Text.Encoding.UTF8.GetBytes(Text); }
        public static SvgImage FromStream(System.IO.Stream stream) { return new SvgImage(stream); }
        public byte[] Data { get; }
        /// <summary>The SVG document's text.</summary>
        public string Text { get; }
        /// <summary>Width and height from the root element's attributes (0 when absent).</summary>
        public double Width { get { return Attr("width"); } }
        public double Height { get { return Attr("height"); } }
        double Attr(string name)
        {
            // Only a double-quoted number right after the name counts here: width="16px" gives 16
            // and width='16' gives 0, where the library reads the parsed XML document.
            System.Text.RegularExpressions.Match m = System.Text.RegularExpressions.Regex.Match(Text, "<svg[^>]*\\s" + name + "=\"([0-9.]+)");
            double d;
            return m.Success && double.TryParse(m.Groups[1].Value, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, out d) ? d : 0;
        }
    }
}
