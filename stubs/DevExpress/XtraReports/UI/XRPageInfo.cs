// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.XRPageInfo.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public class XRPageInfo : XRLabel
    {
        public DevExpress.XtraPrinting.PageInfo PageInfo { get; set; } = DevExpress.XtraPrinting.PageInfo.NumberOfTotal;
        public int StartPageNumber { get; set; } = 1;
    }
}
