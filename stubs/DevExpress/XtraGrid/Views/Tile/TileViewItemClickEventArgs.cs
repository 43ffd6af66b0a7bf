// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.TileViewItemClickEventArgs.

namespace DevExpress.XtraGrid.Views.Tile
{
    public class TileViewItemClickEventArgs : System.EventArgs
    {
        public TileViewItemClickEventArgs(TileViewItem item) { Item = item; }
        public TileViewItem Item { get; }
    }
}
