// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Base.ColumnEventArgs.
using System;

namespace DevExpress.XtraGrid.Views.Base
{
    /// <summary>
    /// Carries the column an event concerns.
    /// </summary>
    public class ColumnEventArgs : EventArgs
    {
        public ColumnEventArgs(DevExpress.XtraGrid.Columns.GridColumn column) { Column = column; }
        public DevExpress.XtraGrid.Columns.GridColumn Column { get; }
    }
}
