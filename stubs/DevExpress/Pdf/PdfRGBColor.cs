// Stand-in for the DevExpress library: DevExpress.Pdf.PdfRGBColor.
namespace DevExpress.Pdf
{
    /// <summary>A colour with components from 0 to 1.</summary>
    public class PdfRGBColor
    {
        public PdfRGBColor(double r, double g, double b) { R = r; G = g; B = b; }
        public double R { get; }
        public double G { get; }
        public double B { get; }
    }
}
