// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.XRLine.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public class XRLine : XRControl
    {
        public float LineWidth { get; set; } = 1f;
        public DevExpress.Drawing.DXDashStyle LineStyle { get; set; }
        public System.Drawing.Drawing2D.DashStyle LineDirection { get; set; }
    }
}
