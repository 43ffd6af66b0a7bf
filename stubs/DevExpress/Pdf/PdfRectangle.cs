// Stand-in for the DevExpress library: DevExpress.Pdf.PdfRectangle.
namespace DevExpress.Pdf
{
    /// <summary>A rectangle in PDF page units: left/bottom and right/top corners.</summary>
    public class PdfRectangle
    {
        public PdfRectangle(double left, double bottom, double right, double top) { Left = left; Bottom = bottom; Right = right; Top = top; }
        public double Left { get; }
        public double Bottom { get; }
        public double Right { get; }
        public double Top { get; }
        public double Width { get { return Right - Left; } }
        public double Height { get { return Top - Bottom; } }
        public PdfPoint TopLeft { get { return new PdfPoint(Left, Top); } }
        public PdfPoint BottomRight { get { return new PdfPoint(Right, Bottom); } }
        public override bool Equals(object obj)
        {
            var r = obj as PdfRectangle;
            return r != null && r.Left == Left && r.Bottom == Bottom && r.Right == Right && r.Top == Top;
        }
        public override int GetHashCode() { return Left.GetHashCode() ^ Bottom.GetHashCode() ^ Right.GetHashCode() ^ Top.GetHashCode(); }
    }
}
