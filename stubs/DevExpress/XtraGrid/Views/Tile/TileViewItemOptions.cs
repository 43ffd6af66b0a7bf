// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.TileViewItemOptions.

namespace DevExpress.XtraGrid.Views.Tile
{
    /// <summary>The tile settings of a tile view (OptionsTiles).</summary>
    public class TileViewItemOptions
    {
        public bool AllowItemHover { get; set; }
        public bool AllowPressAnimation { get; set; } = true;
        public System.Windows.Forms.Padding GroupTextPadding { get; set; }
        public HighlightFocusedTileStyle HighlightFocusedTileStyle { get; set; }
        public DevExpress.Utils.HorzAlignment HorizontalContentAlignment { get; set; }
        public DevExpress.Utils.VertAlignment VerticalContentAlignment { get; set; }
        public int IndentBetweenGroups { get; set; }
        public int IndentBetweenItems { get; set; }
        public System.Windows.Forms.Padding ItemPadding { get; set; }
        public System.Drawing.Size ItemSize { get; set; }
        public TileViewLayoutMode LayoutMode { get; set; }
        public System.Windows.Forms.Orientation Orientation { get; set; }
        public System.Windows.Forms.Padding Padding { get; set; }
        public int RowCount { get; set; }
        public DevExpress.XtraEditors.TileControlScrollMode ScrollMode { get; set; }
        public bool StretchItems { get; set; }
    }
}
