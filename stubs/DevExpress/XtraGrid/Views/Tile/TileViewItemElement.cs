// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.TileViewItemElement.

namespace DevExpress.XtraGrid.Views.Tile
{
    /// <summary>An element of a tile's template: the text of a column or a fixed text, in a row and column of the template.</summary>
    public class TileViewItemElement : DevExpress.XtraEditors.TileItemElement
    {
        public string Name { get; set; } = "";
        public int RowIndex { get; set; }
        public int ColumnIndex { get; set; }
        public DevExpress.XtraGrid.Columns.GridColumn Column { get; set; }
        public int MaxLineCount { get; set; }
        public int Width { get; set; }
        public int Height { get; set; }
        public bool TextVisible { get; set; } = true;
        public System.Drawing.Point TextLocation { get; set; }
        public new DevExpress.XtraEditors.TileItemElementImageOptions ImageOptions { get; } = new DevExpress.XtraEditors.TileItemElementImageOptions();
    }
}
