// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.TileViewColumns.

namespace DevExpress.XtraGrid.Views.Tile
{
    /// <summary>The columns that play a part in the tile layout.</summary>
    public class TileViewColumns
    {
        public DevExpress.XtraGrid.Columns.GridColumn GroupColumn { get; set; }
        public DevExpress.XtraGrid.Columns.GridColumn BackgroundImageColumn { get; set; }
        public DevExpress.XtraGrid.Columns.GridColumn CheckedColumn { get; set; }
    }
}
