// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.ViewInfo.TileViewHitInfo.
namespace DevExpress.XtraGrid.Views.Tile.ViewInfo
{
    /// <summary>What lies at a point of a tile view: a row's tile or none (on a kanban board: the group, its caption).</summary>
    public class TileViewHitInfo : DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
    {
        public bool InItem { get { return RowHandle >= 0; } }
        public TileViewItemInfo ItemInfo { get; set; }
        public bool InGroup { get { return GroupInfo != null; } }
        public bool InGroupCaption { get; set; }
        public TileViewGroupInfo GroupInfo { get; set; }
    }
}
