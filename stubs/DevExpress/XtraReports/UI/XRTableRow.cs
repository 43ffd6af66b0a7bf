// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.XRTableRow.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public class XRTableRow : XRControl
    {
        public XRTableRow() { Cells = new XRTableCellCollection(this); }
        public XRTableCellCollection Cells { get; }
        public void DeleteCell(XRTableCell cell) { Cells.Remove(cell); }
        public float Weight { get; set; } = 1f;
        public XRTable Table { get { return Parent as XRTable; } }
    }
}
