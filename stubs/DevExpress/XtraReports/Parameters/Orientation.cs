// Stand-in for the DevExpress library: DevExpress.XtraReports.Parameters.Orientation.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.Parameters
{
    public enum Orientation { Horizontal, Vertical }
}
