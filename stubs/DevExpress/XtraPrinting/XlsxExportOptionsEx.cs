// Stand-in for the DevExpress library: DevExpress.XtraPrinting.XlsxExportOptionsEx.
using System;

namespace DevExpress.XtraPrinting
{
    public class XlsxExportOptionsEx
    {
        public DevExpress.Export.ExportType ExportType { get; set; }
        public string SheetName { get; set; } = "";
    }
}
