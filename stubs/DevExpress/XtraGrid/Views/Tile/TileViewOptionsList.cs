// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.TileViewOptionsList.

namespace DevExpress.XtraGrid.Views.Tile
{
    public class TileViewOptionsList
    {
        public DrawItemSeparatorsMode DrawItemSeparators { get; set; }
    }
}
