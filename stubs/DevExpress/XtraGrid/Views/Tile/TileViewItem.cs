// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.TileViewItem.

namespace DevExpress.XtraGrid.Views.Tile
{
    /// <summary>The tile of a row: its row handle and its template's elements.</summary>
    public class TileViewItem
    {
        public TileViewItem(int rowHandle, ItemTemplate template) { RowHandle = rowHandle; if (template != null) foreach (var e in template.Elements) Elements.Add(e); }
        public int RowHandle { get; }
        public object Tag { get; set; }
        public DevExpress.XtraEditors.TileItemAppearances AppearanceItem { get; } = new DevExpress.XtraEditors.TileItemAppearances();
        public System.Collections.Generic.List<TileViewItemElement> Elements { get; } = new System.Collections.Generic.List<TileViewItemElement>();
        public TileViewItemElement GetElementByName(string name) { return Elements.Find(e => e.Name == name); }
    }
}
