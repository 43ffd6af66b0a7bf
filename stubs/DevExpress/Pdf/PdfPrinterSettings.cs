// Stand-in for the DevExpress library: DevExpress.Pdf.PdfPrinterSettings.
using System.Drawing.Printing;

namespace DevExpress.Pdf
{
    /// <summary>The printer settings a PDF is printed with.</summary>
    public class PdfPrinterSettings
    {
        public PdfPrinterSettings() : this(new PrinterSettings()) { }
        public PdfPrinterSettings(PrinterSettings settings) { Settings = settings; }
        public PrinterSettings Settings { get; }
    }
}
