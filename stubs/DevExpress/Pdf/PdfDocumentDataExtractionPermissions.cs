// Stand-in for the DevExpress library: DevExpress.Pdf.PdfDocumentDataExtractionPermissions.
namespace DevExpress.Pdf
{
    public enum PdfDocumentDataExtractionPermissions { None, Accessibility, All }
}
