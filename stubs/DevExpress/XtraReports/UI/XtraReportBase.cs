// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.XtraReportBase.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public class XtraReportBase : Band
    {
        public XtraReportBase() { Bands = new BandCollection(this); }
        public BandCollection Bands { get; }
        public object DataSource { get; set; }
        public string DataMember { get; set; } = "";
        public string FilterString { get; set; }
        /// <summary>The current row while the document is created (a DataRowView or list item), else null.</summary>
        public object GetCurrentRow() { return CurrentRow; }
        public object GetCurrentColumnValue(string columnName) { return ReportDocument.FieldValue(CurrentRow, columnName); }
        public T GetCurrentColumnValue<T>(string columnName) { var v = GetCurrentColumnValue(columnName); return v == null || v is DBNull ? default(T) : (T)Convert.ChangeType(v, typeof(T)); }
        internal object CurrentRow { get; set; }
    }
}
