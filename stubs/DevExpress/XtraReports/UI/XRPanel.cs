// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.XRPanel.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public class XRPanel : XRControl { }
}
