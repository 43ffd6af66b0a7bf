// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.XRTableRowCollection.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    /// <summary>The rows of a table: a typed view of the table's Controls.</summary>
    public class XRTableRowCollection : IEnumerable<XRTableRow>
    {
        private readonly XRTable table;
        public XRTableRowCollection(XRTable table) { this.table = table; }
        public void Add(XRTableRow row) { table.Controls.Add(row); }
        public void AddRange(XRTableRow[] rows) { foreach (var r in rows) Add(r); }
        public void Clear() { table.Controls.Clear(); }
        public int Count { get { return table.Controls.Count; } }
        public XRTableRow this[int index] { get { return (XRTableRow)table.Controls[index]; } }
        public IEnumerator<XRTableRow> GetEnumerator() { foreach (var c in table.Controls) yield return (XRTableRow)c; }
        System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }
}
