// Stand-in for the DevExpress library: DevExpress.XtraEditors.ViewInfo.TileItemElementViewInfo.
using System.Drawing;

namespace DevExpress.XtraEditors.ViewInfo
{
    /// <summary>A drawn element of a tile: the element and where its text and image stand.</summary>
    public class TileItemElementViewInfo
    {
        public TileItemElement Element { get; set; }
        public Rectangle TextBounds { get; set; }
        public Rectangle ImageBounds { get; set; }
    }
}
