// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.TileViewContextButtonCustomizeEventArgs.

namespace DevExpress.XtraGrid.Views.Tile
{
    public class TileViewContextButtonCustomizeEventArgs : System.EventArgs
    {
        public TileViewContextButtonCustomizeEventArgs(DevExpress.Utils.ContextItem item, int rowHandle) { Item = item; RowHandle = rowHandle; }
        public DevExpress.Utils.ContextItem Item { get; }
        public int RowHandle { get; }
    }
}
