// Stand-in for the DevExpress library: DevExpress.Pdf.PdfDocumentPrintingPermissions.
namespace DevExpress.Pdf
{
    public enum PdfDocumentPrintingPermissions { None, LowQualityPrinting, FullPrinting }
}
