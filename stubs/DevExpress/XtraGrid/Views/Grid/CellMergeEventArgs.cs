// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.CellMergeEventArgs.
using System;

namespace DevExpress.XtraGrid.Views.Grid
{
    public class CellMergeEventArgs : EventArgs
    {
        public CellMergeEventArgs(DevExpress.XtraGrid.Columns.GridColumn column, int rowHandle1, int rowHandle2) { Column = column; RowHandle1 = rowHandle1; RowHandle2 = rowHandle2; }
        public DevExpress.XtraGrid.Columns.GridColumn Column { get; }
        public int RowHandle1 { get; }
        public int RowHandle2 { get; }
        public bool Merge { get; set; }
        public bool Handled { get; set; }
    }
}
