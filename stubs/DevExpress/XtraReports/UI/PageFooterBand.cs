// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.PageFooterBand.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public class PageFooterBand : Band { }
}
