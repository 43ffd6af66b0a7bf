// Stand-in for the DevExpress library: DevExpress.XtraPrinting.XlsExportOptionsEx.
using System;

namespace DevExpress.XtraPrinting
{
    public class XlsExportOptionsEx
    {
        public DevExpress.Export.ExportType ExportType { get; set; }
        public string SheetName { get; set; } = "";
    }
}
