// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.ViewInfo.GridViewInfo.
namespace DevExpress.XtraGrid.Views.Grid.ViewInfo
{
    /// <summary>The layout of a grid view; the stand-in lays out no cells.</summary>
    public class GridViewInfo
    {
        public GridViewInfo(GridView view) { View = view; }
        public GridView View { get; }
        /// <summary>The cell the hit lies in; null when the hit is in no row cell.</summary>
        /// <summary>The cell of a row and column; null for an invalid row or no column.</summary>
        public GridCellInfo GetGridCellInfo(int rowHandle, DevExpress.XtraGrid.Columns.GridColumn column)
        {
            if (column == null || !View.IsValidRowHandle(rowHandle)) return null;
            return new GridCellInfo(column, rowHandle);
        }
        public GridCellInfo GetGridCellInfo(GridHitInfo hit)
        {
            if (hit == null || hit.Column == null || !View.IsValidRowHandle(hit.RowHandle)) return null;
            return new GridCellInfo(hit.Column, hit.RowHandle);
        }
    }
}
