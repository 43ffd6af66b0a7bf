// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.GroupFooterBand.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public class GroupFooterBand : Band
    {
        public GroupFooterUnion GroupUnion { get; set; }
    }
}
