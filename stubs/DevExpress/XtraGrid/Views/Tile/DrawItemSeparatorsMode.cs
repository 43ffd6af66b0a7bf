// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.DrawItemSeparatorsMode.

namespace DevExpress.XtraGrid.Views.Tile
{
    public enum DrawItemSeparatorsMode { Default, None, Between, All }
}
