// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.XRLabel.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public class XRLabel : XRFieldEmbeddableControl
    {
        public XRSummary Summary { get; set; } = new XRSummary();
        public float Angle { get; set; }
        public bool AutoWidth { get; set; }
        public bool AllowMarkupText { get; set; }
    }
}
