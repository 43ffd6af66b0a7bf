// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.ViewInfo.TileViewItemInfo.
using System.Collections.Generic;

namespace DevExpress.XtraGrid.Views.Tile.ViewInfo
{
    /// <summary>The drawn elements of one tile with their bounds.</summary>
    public class TileViewItemInfo
    {
        public List<DevExpress.XtraEditors.ViewInfo.TileItemElementViewInfo> Elements { get; } = new List<DevExpress.XtraEditors.ViewInfo.TileItemElementViewInfo>();
    }
}
