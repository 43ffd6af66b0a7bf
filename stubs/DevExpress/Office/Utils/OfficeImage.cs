// Stand-in for the DevExpress library: DevExpress.Office.Utils.OfficeImage.
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
namespace DevExpress.Office.Utils
{
    /// <summary>An image in a document: its format and its bytes in a given format.</summary>
    public class OfficeImage
    {
        public OfficeImage(Image image) { NativeImage = image; }
        public Image NativeImage { get; }
        public OfficeImageFormat RawFormat
        {
            get
            {
                var f = NativeImage.RawFormat;
                if (f.Equals(ImageFormat.Jpeg)) return OfficeImageFormat.Jpeg;
                if (f.Equals(ImageFormat.Gif)) return OfficeImageFormat.Gif;
                if (f.Equals(ImageFormat.Bmp)) return OfficeImageFormat.Bmp;
                if (f.Equals(ImageFormat.Exif)) return OfficeImageFormat.Exif;
                if (f.Equals(ImageFormat.MemoryBmp)) return OfficeImageFormat.MemoryBmp;
                // A TIFF, EMF, WMF or icon image is reported as Png here, where DevExpress reports
                // the image's own format.
                return OfficeImageFormat.Png;
            }
        }
        public byte[] GetImageBytes(OfficeImageFormat format)
        {
            using (var ms = new MemoryStream())
            {
                NativeImage.Save(ms, format == OfficeImageFormat.Jpeg ? ImageFormat.Jpeg : format == OfficeImageFormat.Gif ? ImageFormat.Gif : format == OfficeImageFormat.Bmp ? ImageFormat.Bmp : ImageFormat.Png);
                return ms.ToArray();
            }
        }
        public static string GetContentType(OfficeImageFormat format)
        {
            switch (format)
            {
                case OfficeImageFormat.Jpeg: return "image/jpeg";
                case OfficeImageFormat.Gif: return "image/gif";
                case OfficeImageFormat.Bmp: return "image/bmp";
                case OfficeImageFormat.Tiff: return "image/tiff";
                default: return "image/png";
            }
        }
    }
}
