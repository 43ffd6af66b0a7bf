// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.ReportDesignerOptions.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public class ReportDesignerOptions
    {
        public bool ShowExportWarnings { get; set; } = true;
        public bool ShowPrintingWarnings { get; set; } = true;
    }
}
