// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Base.ColumnEventArgs.
namespace DevExpress.XtraGrid.Views.Base
{
    /// <summary>Names the column an event is about.</summary>
    public class ColumnEventArgs : System.EventArgs
    {
        public ColumnEventArgs(DevExpress.XtraGrid.Columns.GridColumn column) { Column = column; }
        public DevExpress.XtraGrid.Columns.GridColumn Column { get; }
    }
}
