// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.SummaryRunning.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public enum SummaryRunning { None, Group, Page, Report }
}
