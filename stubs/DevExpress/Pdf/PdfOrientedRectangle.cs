// Stand-in for the DevExpress library: DevExpress.Pdf.PdfOrientedRectangle.
namespace DevExpress.Pdf
{
    /// <summary>A rectangle given by its top-left corner, size and rotation angle.</summary>
    public class PdfOrientedRectangle
    {
        public PdfOrientedRectangle(PdfPoint topLeft, double width, double height, double angle) { TopLeft = topLeft; Width = width; Height = height; Angle = angle; }
        public PdfPoint TopLeft { get; }
        public double Width { get; }
        public double Height { get; }
        public double Angle { get; }
        public double Left { get { return TopLeft.X; } }
        public double Top { get { return TopLeft.Y; } }
    }
}
