// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.GroupHeaderContextButtonClickEventArgs.
using System;

namespace DevExpress.XtraGrid.Views.Tile
{
    public class GroupHeaderContextButtonClickEventArgs : EventArgs
    {
        public GroupHeaderContextButtonClickEventArgs(DevExpress.Utils.ContextItem item, KanbanGroup group) { Item = item; KanbanGroup = group; }
        public DevExpress.Utils.ContextItem Item { get; }
        public KanbanGroup KanbanGroup { get; }
        public object GroupValue => KanbanGroup?.GroupValue;
    }
}
