// Stand-in for the DevExpress library: DevExpress.XtraEditors.TileItemElement.
namespace DevExpress.XtraEditors
{
    /// <summary>One text line of a tile.</summary>
    public class TileItemElement
    {
        public string Text { get; set; } = "";
        public TileItemContentAlignment TextAlignment { get; set; }
        public TileItemAppearances Appearance { get; } = new TileItemAppearances();
    }
}
