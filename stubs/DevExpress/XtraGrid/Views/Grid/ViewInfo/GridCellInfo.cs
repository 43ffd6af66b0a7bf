// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo.
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraGrid.Columns;

namespace DevExpress.XtraGrid.Views.Grid.ViewInfo
{
    public class GridCellInfo
    {
        public GridCellInfo(GridColumn column, int rowHandle) { Column = column; RowHandle = rowHandle; }
        public GridColumn Column { get; }
        public int RowHandle { get; }
        public BaseEditViewInfo ViewInfo { get; } = new BaseEditViewInfo();
        /// <summary>The repository item that edits and shows the cell: the column's editor.</summary>
        public DevExpress.XtraEditors.Repository.RepositoryItem Editor { get { return Column?.ColumnEdit; } }
        /// <summary>The cell's value area; cells are not laid out by the stand-in, so it is empty.</summary>
        public System.Drawing.Rectangle CellValueRect { get; set; }
        /// <summary>The cell's bounds (empty: cells are not laid out by the stand-in).</summary>
        public System.Drawing.Rectangle Bounds { get; set; }
        public DevExpress.Utils.AppearanceObject Appearance { get; } = new DevExpress.Utils.AppearanceObject();
    }
}
