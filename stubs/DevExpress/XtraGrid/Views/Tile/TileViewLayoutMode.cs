// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.TileViewLayoutMode.

namespace DevExpress.XtraGrid.Views.Tile
{
    public enum TileViewLayoutMode { Default, List, Kanban }
}
