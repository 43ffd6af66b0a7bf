// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.DetailReportBand.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public class DetailReportBand : XtraReportBase
    {
        public ReportPrintOptions ReportPrintOptions { get; } = new ReportPrintOptions();
    }
}
