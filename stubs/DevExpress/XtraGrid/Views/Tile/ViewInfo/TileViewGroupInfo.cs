// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.ViewInfo.TileViewGroupInfo.
namespace DevExpress.XtraGrid.Views.Tile.ViewInfo
{
    /// <summary>The drawn group (kanban column) at a point.</summary>
    public class TileViewGroupInfo
    {
        public object Group { get; set; }
    }
}
