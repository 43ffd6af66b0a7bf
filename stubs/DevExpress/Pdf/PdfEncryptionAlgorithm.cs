// Stand-in for the DevExpress library: DevExpress.Pdf.PdfEncryptionAlgorithm.
namespace DevExpress.Pdf
{
    public enum PdfEncryptionAlgorithm { RC4, Aes128, Aes256 }
}
