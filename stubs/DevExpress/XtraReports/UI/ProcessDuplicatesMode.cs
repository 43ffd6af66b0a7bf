// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.ProcessDuplicatesMode.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public enum ProcessDuplicatesMode { Leave, Merge, Suppress, SuppressAndShrink }
}
