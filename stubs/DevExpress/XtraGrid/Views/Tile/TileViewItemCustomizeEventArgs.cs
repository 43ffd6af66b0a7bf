// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.TileViewItemCustomizeEventArgs.

namespace DevExpress.XtraGrid.Views.Tile
{
    public class TileViewItemCustomizeEventArgs : System.EventArgs
    {
        public TileViewItemCustomizeEventArgs(TileViewItem item) { Item = item; }
        public TileViewItem Item { get; }
        public int RowHandle => Item.RowHandle;
    }
}
