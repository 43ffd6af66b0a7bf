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
        BaseEditViewInfo viewInfo;
        /// <summary>What the cell's editor shows (a button editor: its buttons in the cell's value area).</summary>
        public BaseEditViewInfo ViewInfo { get { return viewInfo ?? (viewInfo = Editor is DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit b ? new ButtonEditViewInfo(b, CellValueRect.Size) : new BaseEditViewInfo()); } }
        /// <summary>The repository item that edits and shows the cell: the column's editor.</summary>
        public DevExpress.XtraEditors.Repository.RepositoryItem Editor { get { return Column?.ColumnEdit; } }
        /// <summary>The cell's value area, in the grid's client coordinates.</summary>
        public System.Drawing.Rectangle CellValueRect { get; set; }
        /// <summary>The cell's bounds.</summary>
        public System.Drawing.Rectangle Bounds { get; set; }
        public DevExpress.Utils.AppearanceObject Appearance { get; } = new DevExpress.Utils.AppearanceObject();
    }
}
