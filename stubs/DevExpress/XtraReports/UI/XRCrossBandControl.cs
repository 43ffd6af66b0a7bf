// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.XRCrossBandControl.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public class XRCrossBandControl : XRControl
    {
        public Band StartBand { get; set; }
        public Band EndBand { get; set; }
        public DevExpress.Utils.PointFloat StartPointFloat { get; set; }
        public DevExpress.Utils.PointFloat EndPointFloat { get; set; }
    }
}
