/*
 * Supplies the data used to render a tile item's context buttons. The owner is taken as a
 * TileItemViewInfo: its item becomes the data item, and its SVG palette and default fore color
 * replace or adjust the values from the base collection.
 */
using System.Drawing;
using DevExpress.Utils;
using DevExpress.Utils.ContextItems;
using DevExpress.Utils.Design;
using DevExpress.Utils.Drawing;
namespace DevExpress.XtraEditors {
    public class TileItemContextItemsCollectionViewInfo : ContextItemCollectionViewInfo {
        public TileItemContextItemsCollectionViewInfo(ContextItemCollection coll, ContextItemCollectionOptions options, ISupportContextItems owner) : base(coll, options, owner) { }
        TileItemViewInfo ItemInfo { get { return Owner as TileItemViewInfo; } }
        public override object DataItem {
            get { return ItemInfo?.Item; }
        }
        protected override ISvgPaletteProvider GetSvgPalleteCore(ObjectState state = ObjectState.Normal) {
            var res = ItemInfo.GetContextButtonsSvgPalette(state);
            // When the tile item returns no palette, the base palette for the same state is used
            // instead.
            return res ?? base.GetSvgPalleteCore(state);
        }
        protected override Color GetItemsDefaultForeColor() {
            // The base default color is passed in, and the tile item's method returns the color
            // that is actually used.
            Color res = base.GetItemsDefaultForeColor();            
            return ItemInfo.GetContextButtonsDefaultForeColor(res);
        }
    }
}
