// Stand-in for the DevExpress library: DevExpress.XtraPrinting.PdfExportOptions.
namespace DevExpress.XtraPrinting
{
    /// <summary>PDF export settings; the stand-in's export writes the document's text lines and reads none of them.</summary>
    public class PdfExportOptions
    {
        public PdfDocumentOptions DocumentOptions { get; } = new PdfDocumentOptions();
        public PdfJpegImageQuality ImageQuality { get; set; } = PdfJpegImageQuality.Highest;
    }
}
