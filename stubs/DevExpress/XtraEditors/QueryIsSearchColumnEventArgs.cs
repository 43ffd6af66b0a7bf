// Stand-in for the DevExpress library: DevExpress.XtraEditors.QueryIsSearchColumnEventArgs.
using System;

namespace DevExpress.XtraEditors
{
    public class QueryIsSearchColumnEventArgs : EventArgs
    {
        public QueryIsSearchColumnEventArgs(string fieldName, bool isSearchColumn) { FieldName = fieldName; IsSearchColumn = isSearchColumn; }
        public string FieldName { get; }
        public bool IsSearchColumn { get; set; }
    }
}
