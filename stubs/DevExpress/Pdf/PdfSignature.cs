// Stand-in for the DevExpress library: DevExpress.Pdf.PdfSignature.
using System.Security.Cryptography.X509Certificates;

namespace DevExpress.Pdf
{
    /// <summary>A signature to apply when saving: the certificate, its appearance image and where it goes.</summary>
    public class PdfSignature
    {
        public PdfSignature(X509Certificate2 certificate, byte[] imageData, int pageNumber, PdfOrientedRectangle signatureBounds)
        {
            Certificate = certificate; ImageData = imageData; PageNumber = pageNumber; SignatureBounds = signatureBounds;
        }
        public X509Certificate2 Certificate { get; }
        public byte[] ImageData { get; }
        public int PageNumber { get; }
        public PdfOrientedRectangle SignatureBounds { get; }
        public string Location { get; set; } = "";
        public string ContactInfo { get; set; } = "";
        public string Reason { get; set; } = "";
    }
}
