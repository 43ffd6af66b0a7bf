// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.TileNavCategory.
namespace DevExpress.XtraBars.Navigation
{
    public class TileNavCategory
    {
        public string Name { get; set; } = "";
        public TileNavTile Tile { get; } = new TileNavTile();
    }
}
