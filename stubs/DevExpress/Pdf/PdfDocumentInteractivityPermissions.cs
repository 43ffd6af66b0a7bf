// Stand-in for the DevExpress library: DevExpress.Pdf.PdfDocumentInteractivityPermissions.
namespace DevExpress.Pdf
{
    public enum PdfDocumentInteractivityPermissions { None, FormFilling, All }
}
