// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.TileViewKanbanGroupFooterButton.

namespace DevExpress.XtraGrid.Views.Tile
{
    public class TileViewKanbanGroupFooterButton
    {
        public DevExpress.Utils.DefaultBoolean Visible { get; set; }
        public string Text { get; set; } = "";
    }
}
