// Stand-in for the DevExpress library: DevExpress.Office.Utils.Units.
using System.Drawing;
namespace DevExpress.Office.Utils
{
    /// <summary>Conversions between screen pixels and document units (1/300 inch).</summary>
    public static class Units
    {
        const float DocumentDpi = 300f;
        static int ToDocs(int v, float dpi) { return (int)System.Math.Round(v * DocumentDpi / (dpi > 0 ? dpi : 96f)); }
        static int ToPixels(int v, float dpi) { return (int)System.Math.Round(v * (dpi > 0 ? dpi : 96f) / DocumentDpi); }
        public static Point PixelsToDocuments(Point p, float dpiX, float dpiY) { return new Point(ToDocs(p.X, dpiX), ToDocs(p.Y, dpiY)); }
        public static Rectangle DocumentsToPixels(Rectangle r, float dpiX, float dpiY)
        {
            return new Rectangle(ToPixels(r.X, dpiX), ToPixels(r.Y, dpiY), ToPixels(r.Width, dpiX), ToPixels(r.Height, dpiY));
        }
        internal static Point DocumentsToPixels(Point p, float dpiX, float dpiY) { return new Point(ToPixels(p.X, dpiX), ToPixels(p.Y, dpiY)); }
        internal static Rectangle PixelsToDocuments(Rectangle r, float dpiX, float dpiY)
        {
            return new Rectangle(ToDocs(r.X, dpiX), ToDocs(r.Y, dpiY), ToDocs(r.Width, dpiX), ToDocs(r.Height, dpiY));
        }
    }
}
