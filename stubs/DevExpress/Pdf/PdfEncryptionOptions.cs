// Stand-in for the DevExpress library: DevExpress.Pdf.PdfEncryptionOptions.
namespace DevExpress.Pdf
{
    /// <summary>Passwords and permissions for saving a protected document.</summary>
    public class PdfEncryptionOptions
    {
        public string OwnerPasswordString { get; set; } = "";
        public string UserPasswordString { get; set; } = "";
        public PdfEncryptionAlgorithm Algorithm { get; set; } = PdfEncryptionAlgorithm.Aes128;
        public PdfDocumentPrintingPermissions PrintingPermissions { get; set; } = PdfDocumentPrintingPermissions.FullPrinting;
        public PdfDocumentDataExtractionPermissions DataExtractionPermissions { get; set; } = PdfDocumentDataExtractionPermissions.All;
        public PdfDocumentModificationPermissions ModificationPermissions { get; set; } = PdfDocumentModificationPermissions.All;
        public PdfDocumentInteractivityPermissions InteractivityPermissions { get; set; } = PdfDocumentInteractivityPermissions.All;
    }
}
