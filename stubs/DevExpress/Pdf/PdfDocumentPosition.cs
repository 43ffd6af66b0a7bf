// Stand-in for the DevExpress library: DevExpress.Pdf.PdfDocumentPosition.
namespace DevExpress.Pdf
{
    /// <summary>A point on a page of a document.</summary>
    public class PdfDocumentPosition
    {
        public PdfDocumentPosition(int pageNumber, PdfPoint point) { PageNumber = pageNumber; Point = point; }
        public int PageNumber { get; }
        public PdfPoint Point { get; }
    }
}
