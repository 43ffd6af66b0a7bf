// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.TileViewGroup.
using System;

namespace DevExpress.XtraGrid.Views.Tile
{
    /// <summary>A group (kanban column) of a tile view: the rows that share a group column value.</summary>
    public class TileViewGroup
    {
        public TileViewGroup(object groupValue) { GroupValue = groupValue; }
        public object GroupValue { get; }
        public string Text => Convert.ToString(GroupValue);
    }
}
