// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.TileViewOptionsKanban.

namespace DevExpress.XtraGrid.Views.Tile
{
    public class TileViewOptionsKanban
    {
        public DevExpress.Utils.DefaultBoolean ShowGroupBackground { get; set; }
        public DevExpress.Utils.ContextItemCollection GroupHeaderContextButtons { get; } = new DevExpress.Utils.ContextItemCollection();
        /// <summary>
        /// A plain list in this stub; in DevExpress, Groups is a KanbanGroupCollection.
        /// </summary>
        public System.Collections.Generic.List<KanbanGroup> Groups { get; } = new System.Collections.Generic.List<KanbanGroup>();
        public TileViewKanbanGroupFooterButton GroupFooterButton { get; } = new TileViewKanbanGroupFooterButton();
    }
}
