// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.HighlightFocusedTileStyle.

namespace DevExpress.XtraGrid.Views.Tile
{
    public enum HighlightFocusedTileStyle { Default, None, Border, Image, SeparatorOnBottom }
}
