// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.TileNavTile.
namespace DevExpress.XtraBars.Navigation
{
    public class TileNavTile
    {
        public TileNavDropDownOptions DropDownOptions { get; } = new TileNavDropDownOptions();
    }
}
