// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.XRColumnSortOrder.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public enum XRColumnSortOrder { None, Ascending, Descending }
}
