// Stand-in for the DevExpress library: DevExpress.XtraPrinting.ExportOptions.
using System;

namespace DevExpress.XtraPrinting
{
    public class ExportOptions
    {
        public PdfExportOptions Pdf { get; } = new PdfExportOptions();
    }
}
