// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.ItemDragEventArgs.
using System;

namespace DevExpress.XtraGrid.Views.Tile
{
    public class ItemDragEventArgs : EventArgs
    {
        public ItemDragEventArgs(int rowHandle) { RowHandle = rowHandle; }
        public int RowHandle { get; }
        public bool AllowDrop { get; set; } = true;
    }
}
