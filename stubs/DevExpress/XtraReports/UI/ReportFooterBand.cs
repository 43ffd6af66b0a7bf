// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.ReportFooterBand.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public class ReportFooterBand : Band { }
}
