// Stand-in for the DevExpress library: DevExpress.Pdf.PdfTextMarkupAnnotationData.
namespace DevExpress.Pdf
{
    /// <summary>A text markup annotation: highlight, underline or strikethrough of text.</summary>
    public class PdfTextMarkupAnnotationData : PdfMarkupAnnotationData
    {
        public PdfTextMarkupAnnotationType MarkupType { get; set; }
    }
}
