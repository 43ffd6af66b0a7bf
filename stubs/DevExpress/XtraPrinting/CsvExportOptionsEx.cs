// Stand-in for the DevExpress library: DevExpress.XtraPrinting.CsvExportOptionsEx.
using System;

namespace DevExpress.XtraPrinting
{
    public class CsvExportOptionsEx
    {
        public string Separator { get; set; } = ",";
    }
}
