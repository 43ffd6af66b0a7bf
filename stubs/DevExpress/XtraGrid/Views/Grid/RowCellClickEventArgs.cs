// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs.

namespace DevExpress.XtraGrid.Views.Grid
{
    public class RowCellClickEventArgs : System.Windows.Forms.MouseEventArgs
    {
        public RowCellClickEventArgs(System.Windows.Forms.MouseEventArgs e, int rowHandle, DevExpress.XtraGrid.Columns.GridColumn column) : base(e.Button, e.Clicks, e.X, e.Y, e.Delta) { RowHandle = rowHandle; Column = column; }
        public int RowHandle { get; }
        public DevExpress.XtraGrid.Columns.GridColumn Column { get; }
        public bool Handled { get; set; }
    }
}
