// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs.
using System;

namespace DevExpress.XtraGrid.Views.Base
{
    /// <summary>The text a cell shows for its value; a handler may change DisplayText.</summary>
    public class CustomColumnDisplayTextEventArgs : EventArgs
    {
        public CustomColumnDisplayTextEventArgs(DevExpress.XtraGrid.Columns.GridColumn column, object value, string displayText, int listSourceRowIndex)
        { Column = column; Value = value; DisplayText = displayText; ListSourceRowIndex = listSourceRowIndex; }
        public DevExpress.XtraGrid.Columns.GridColumn Column { get; }
        public object Value { get; }
        public string DisplayText { get; set; }
        public int ListSourceRowIndex { get; }
        public bool IsForGroupRow => false;
    }
}
