// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.XRPageBreak.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public class XRPageBreak : XRControl { }
}
