// Stand-in for the DevExpress library: DevExpress.Pdf.PdfDocumentModificationPermissions.
namespace DevExpress.Pdf
{
    public enum PdfDocumentModificationPermissions { None, Assembly, DocumentAssembling = Assembly, All }
}
