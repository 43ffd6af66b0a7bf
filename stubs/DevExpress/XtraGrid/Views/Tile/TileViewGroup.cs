// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.TileViewGroup.
using System;

namespace DevExpress.XtraGrid.Views.Tile
{
    /// <summary>A group (kanban column) of a tile view: the rows that share a group column value.</summary>
    public class TileViewGroup
    {
        public TileViewGroup(object groupValue) { GroupValue = groupValue; }
        public object GroupValue { get; }
        /// <summary>The handle of the group's first row (the stand-in has no group rows: invalid).</summary>
        public int RowHandle { get; set; } = DevExpress.XtraGrid.GridControl.InvalidRowHandle;
        public string Text => Convert.ToString(GroupValue);
        /// <summary>The kanban group the group stands for (not public: read by callers through reflection).</summary>
        internal KanbanGroup KanbanGroup { get; set; }
    }
}
