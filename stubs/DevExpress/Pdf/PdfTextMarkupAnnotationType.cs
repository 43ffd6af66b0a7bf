// Stand-in for the DevExpress library: DevExpress.Pdf.PdfTextMarkupAnnotationType.
namespace DevExpress.Pdf
{
    public enum PdfTextMarkupAnnotationType { Highlight, Underline, Squiggly, StrikeOut }
}
