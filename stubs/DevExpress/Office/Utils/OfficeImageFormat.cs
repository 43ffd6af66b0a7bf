// Stand-in for the DevExpress library: DevExpress.Office.Utils.OfficeImageFormat.
namespace DevExpress.Office.Utils
{
    public enum OfficeImageFormat { None, Bmp, Emf, Exif, Gif, Icon, Jpeg, MemoryBmp, Png, Tiff, Wmf }
}
