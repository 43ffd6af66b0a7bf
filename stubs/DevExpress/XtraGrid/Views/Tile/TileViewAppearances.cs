// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.TileViewAppearances.

namespace DevExpress.XtraGrid.Views.Tile
{
    /// <summary>
    /// This holds only three appearances; DevExpress also has ItemFocused, ItemHovered and
    /// ItemPressed.
    /// </summary>
    public class TileViewAppearances
    {
        public DevExpress.Utils.AppearanceObject Group { get; } = new DevExpress.Utils.AppearanceObject();
        public DevExpress.Utils.AppearanceObject ItemNormal { get; } = new DevExpress.Utils.AppearanceObject();
        public DevExpress.Utils.AppearanceObject EmptySpace { get; } = new DevExpress.Utils.AppearanceObject();
    }
}
