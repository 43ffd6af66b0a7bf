// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.TileView.
using System;

namespace DevExpress.XtraGrid.Views.Tile
{
    public class TileView : DevExpress.XtraGrid.Views.Base.ColumnView
    {
    }
}
