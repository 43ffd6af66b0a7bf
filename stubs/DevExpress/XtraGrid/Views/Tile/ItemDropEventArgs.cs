// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.ItemDropEventArgs.
using System;

namespace DevExpress.XtraGrid.Views.Tile
{
    public class ItemDropEventArgs : EventArgs
    {
        public ItemDropEventArgs(int rowHandle, object prevGroupColumnValue, object groupColumnValue) { RowHandle = rowHandle; PrevGroupColumnValue = prevGroupColumnValue; GroupColumnValue = groupColumnValue; }
        public int RowHandle { get; }
        public object PrevGroupColumnValue { get; }
        public object GroupColumnValue { get; }
    }
}
