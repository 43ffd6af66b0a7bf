// Stand-in for the DevExpress library: DevExpress.Utils.Svg.SvgSerializer.
using System.IO;

namespace DevExpress.Utils.Svg
{
    public static class SvgSerializer
    {
        /// <summary>Writes the image's SVG document to the stream.</summary>
        public static void SaveSvgImageToXML(Stream stream, SvgImage image) { stream.Write(image.Data, 0, image.Data.Length); }
    }
}
