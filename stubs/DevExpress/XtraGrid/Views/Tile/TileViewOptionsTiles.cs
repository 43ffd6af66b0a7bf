// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.TileViewOptionsTiles.

namespace DevExpress.XtraGrid.Views.Tile
{
    public class TileViewOptionsTiles : TileViewItemOptions
    {
    }
}
