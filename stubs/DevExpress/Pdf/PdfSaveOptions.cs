// Stand-in for the DevExpress library: DevExpress.Pdf.PdfSaveOptions.
namespace DevExpress.Pdf
{
    /// <summary>What to apply when saving: a signature and/or encryption.</summary>
    public class PdfSaveOptions
    {
        public PdfSignature Signature { get; set; }
        public PdfEncryptionOptions EncryptionOptions { get; set; }
    }
}
