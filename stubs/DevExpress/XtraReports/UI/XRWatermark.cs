// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.XRWatermark.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public class XRWatermark : DevExpress.XtraPrinting.Drawing.Watermark { }
}
