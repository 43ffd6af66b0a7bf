// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.KanbanGroup.
namespace DevExpress.XtraGrid.Views.Tile
{
    /// <summary>A kanban column of a tile view: the group column value it stands for and its footer button.</summary>
    public class KanbanGroup
    {
        public object GroupValue { get; set; }
        public string Caption { get; set; } = "";
        public object Tag { get; set; }
        public TileViewKanbanGroupFooterButton FooterButton { get; } = new TileViewKanbanGroupFooterButton();
    }
}
