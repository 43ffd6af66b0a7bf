// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.XRTableCellCollection.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    /// <summary>The cells of a row: a typed view of the row's Controls.</summary>
    public class XRTableCellCollection : IEnumerable<XRTableCell>
    {
        private readonly XRTableRow row;
        public XRTableCellCollection(XRTableRow row) { this.row = row; }
        public void Add(XRTableCell cell) { row.Controls.Add(cell); }
        public void AddRange(XRTableCell[] cells) { foreach (var c in cells) Add(c); }
        public void Remove(XRTableCell cell) { row.Controls.Remove(cell); }
        public int Count { get { return row.Controls.Count; } }
        public XRTableCell this[int index] { get { return (XRTableCell)row.Controls[index]; } }
        public IEnumerator<XRTableCell> GetEnumerator() { foreach (var c in row.Controls) yield return (XRTableCell)c; }
        System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }
}
