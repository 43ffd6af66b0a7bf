/*
 * Draws the popup frame by first excluding the content rectangle from the clip, then painting the
 * border, the client background and, when shown, the size grip, and finally restoring the clip so
 * the content area is left to its own controls.
 */
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Popup;
using System.Drawing;

namespace DevExpress.XtraEditors.Filtering {
	public class ExcelFilterPopupFormPainter : PopupBaseFormPainter {
		public sealed override void Draw(PopupFormGraphicsInfoArgs info) {
			ExcelFilterPopupFormViewInfo vi = info.ViewInfo as ExcelFilterPopupFormViewInfo;
			Rectangle r = vi.ClientRect;
			Rectangle cr = vi.ContentRect;
			// In right-to-left layout both rectangles move one pixel left before drawing.
			if(vi.IsRightToLeftLayout) {
				r.X--;
				cr.X--;
			}
			using(GraphicsClipState state = info.Cache.ClipInfo.SaveClip()) {
				info.Cache.ClipInfo.ExcludeClip(cr);
				BorderObjectInfoArgs args = new BorderObjectInfoArgs(info.Cache, info.Bounds, vi.Appearance, vi.State);
				vi.BorderPainter.DrawObject(args);
				vi.PaintAppearance.DrawBackground(info.Cache, r);
				if(vi.ShowSizeGrip) {
					// The grip info borrows the current cache only for this draw call and is
					// cleared right after.
					vi.GripObjectInfo.Cache = info.Cache;
					vi.GripPainter.DrawObject(vi.GripObjectInfo);
					vi.GripObjectInfo.Cache = null;
				}
				info.Cache.ClipInfo.RestoreClip(state);
			}
		}
	}
}
