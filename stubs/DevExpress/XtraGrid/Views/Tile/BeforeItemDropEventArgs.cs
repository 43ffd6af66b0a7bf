// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.BeforeItemDropEventArgs.
using System;

namespace DevExpress.XtraGrid.Views.Tile
{
    public class BeforeItemDropEventArgs : EventArgs
    {
        public BeforeItemDropEventArgs(int rowHandle, object newGroupColumnValue) { RowHandle = rowHandle; NewGroupColumnValue = newGroupColumnValue; }
        public int RowHandle { get; }
        public object NewGroupColumnValue { get; set; }
        public bool Handled { get; set; }
    }
}
