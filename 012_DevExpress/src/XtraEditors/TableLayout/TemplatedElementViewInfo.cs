/*
 * Adapts an element's view info to TemplatedItemElement settings. Search highlighting is turned
 * on, MaxLineCount comes from the element (0 for other element types), and the image is null when
 * ImageVisible is false or the element is not templated.
 */
using System.Drawing;

namespace DevExpress.XtraEditors.TableLayout {
	public class TemplatedElementViewInfo : TileItemElementViewInfo {
		public TemplatedElementViewInfo(TileItemViewInfo itemInfo, TileItemElement element) : base(itemInfo, element) {
			UseHighlightSearchAppearance = true;
		}
		TemplatedItemElement ElementCore { get { return Element as TemplatedItemElement; } }
		public override int MaxLineCount {
			get {
				if(ElementCore != null) return ElementCore.MaxLineCount;
				return 0;
			}
		}
		public override Image Image {
			get {
				if(ElementCore == null || !ElementCore.ImageVisible) return null;
				return base.Image;
			}
		}
	}
}
