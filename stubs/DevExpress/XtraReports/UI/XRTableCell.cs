// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.XRTableCell.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public class XRTableCell : XRLabel
    {
        public float Weight { get; set; } = 1f;
        public int RowSpan { get; set; } = 1;
        public XRTableRow Row { get { return Parent as XRTableRow; } }
    }
}
