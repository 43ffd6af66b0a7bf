// Stand-in for the DevExpress library: DevExpress.XtraEditors.TileItemElement.
using System.Drawing;

namespace DevExpress.XtraEditors
{
    public class TileItemElement
    {
        public string Text { get; set; }
        public Image Image { get { return ImageOptions.Image; } set { ImageOptions.Image = value; } }
        public TileItemElementImageOptions ImageOptions { get; } = new TileItemElementImageOptions();
        public int AnchorElementIndex { get; set; } = -1;
        public DevExpress.Utils.AnchorAlignment AnchorAlignment { get; set; }
        public TileItemImageScaleMode ImageScaleMode { get; set; }
        public TileItemContentAlignment TextAlignment { get; set; }
        public TileItemAppearances Appearance { get; } = new TileItemAppearances();
    }
}
