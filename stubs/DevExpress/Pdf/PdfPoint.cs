// Stand-in for the DevExpress library: DevExpress.Pdf.PdfPoint.
namespace DevExpress.Pdf
{
    /// <summary>A point in PDF page units (y grows upward).</summary>
    public struct PdfPoint
    {
        public PdfPoint(double x, double y) { X = x; Y = y; }
        public double X { get; }
        public double Y { get; }
    }
}
