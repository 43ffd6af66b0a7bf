/*
 * Tile painter for list box items that draws an item's background only when its templated view
 * info permits it.
 */
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraEditors.TableLayout;
namespace DevExpress.XtraEditors.Drawing {
	public class ListBoxTileEnginePainter : TileControlPainter {
		protected override void DrawItemBackground(TileControlInfoArgs e, TileItemViewInfo itemInfo) {
			TemplatedItemViewInfo viewInfo = itemInfo as TemplatedItemViewInfo;
			if(viewInfo.CanDrawBackground())
				base.DrawItemBackground(e, itemInfo);
		}
	}
}
