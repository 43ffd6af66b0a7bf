// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.XRTable.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public class XRTable : XRControl, ISupportInitialize
    {
        public XRTable() { Rows = new XRTableRowCollection(this); }
        public XRTableRowCollection Rows { get; }
        /// <summary>
        /// BeginInit and EndInit do nothing in this stub; DevExpress suspends the table's layout
        /// recalculation between them.
        /// </summary>
        public void BeginInit() { }
        public void EndInit() { }
        public void AdjustSize() { }
    }
}
