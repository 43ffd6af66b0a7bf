// Stand-in for the DevExpress library: DevExpress.XtraPrinting.PdfExportOptions.
namespace DevExpress.XtraPrinting
{
    /// <summary>PDF export settings; the stand-in's export takes the document title.</summary>
    public class PdfExportOptions
    {
        public PdfDocumentOptions DocumentOptions { get; } = new PdfDocumentOptions();
        public PdfJpegImageQuality ImageQuality { get; set; } = PdfJpegImageQuality.Highest;
    }
}
