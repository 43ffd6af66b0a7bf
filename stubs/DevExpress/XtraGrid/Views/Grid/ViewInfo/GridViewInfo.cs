// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.ViewInfo.GridViewInfo.
namespace DevExpress.XtraGrid.Views.Grid.ViewInfo
{
    /// <summary>The layout of a grid view: its cells' places in the grid.</summary>
    public class GridViewInfo
    {
        public GridViewInfo(GridView view) { View = view; }
        public GridView View { get; }
        /// <summary>The cell the hit lies in; null when the hit is in no row cell.</summary>
        /// <summary>The cell of a row and column; null for an invalid row or no column.</summary>
        public GridCellInfo GetGridCellInfo(int rowHandle, DevExpress.XtraGrid.Columns.GridColumn column)
        {
            if (column == null || !View.IsValidRowHandle(rowHandle)) return null;
            return Cell(column, rowHandle);
        }
        public GridCellInfo GetGridCellInfo(GridHitInfo hit)
        {
            if (hit == null || hit.Column == null || !View.IsValidRowHandle(hit.RowHandle)) return null;
            return Cell(hit.Column, hit.RowHandle);
        }
        GridCellInfo Cell(DevExpress.XtraGrid.Columns.GridColumn column, int rowHandle)
        {
            var grid = View.GridControl;
            var bounds = grid != null && grid.MainView == View ? grid.CellBounds(rowHandle, column) : System.Drawing.Rectangle.Empty;
            return new GridCellInfo(column, rowHandle) { Bounds = bounds, CellValueRect = bounds };
        }
    }
}
