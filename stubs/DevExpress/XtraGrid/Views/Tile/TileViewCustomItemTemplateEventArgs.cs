// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.TileViewCustomItemTemplateEventArgs.

namespace DevExpress.XtraGrid.Views.Tile
{
    public class TileViewCustomItemTemplateEventArgs : System.EventArgs
    {
        public TileViewCustomItemTemplateEventArgs(int rowHandle, System.Collections.Generic.List<ItemTemplate> templates, ItemTemplate template) { RowHandle = rowHandle; Templates = templates; Template = template; }
        public int RowHandle { get; }
        public System.Collections.Generic.List<ItemTemplate> Templates { get; }
        public ItemTemplate Template { get; set; }
        public DevExpress.Utils.Html.HtmlTemplate HtmlTemplate { get; set; }
    }
}
