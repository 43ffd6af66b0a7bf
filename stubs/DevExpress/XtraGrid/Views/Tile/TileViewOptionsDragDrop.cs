// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.TileViewOptionsDragDrop.

namespace DevExpress.XtraGrid.Views.Tile
{
    public class TileViewOptionsDragDrop
    {
        public bool AllowDrag { get; set; }
    }
}
