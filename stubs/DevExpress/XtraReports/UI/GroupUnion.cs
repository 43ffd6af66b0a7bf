// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.GroupUnion.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public enum GroupUnion { None, WholePage, WithFirstDetail }
}
