/*
 * Paints a check editor: after the base content, DrawCheck hands the current cache and glass flag
 * to the check-mark view info and draws it through the check painter, then undoes those temporary
 * changes.
 */
using System.Drawing;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Drawing.Animation;
using DevExpress.XtraEditors.ViewInfo;
namespace DevExpress.XtraEditors.Drawing {
	public class CheckEditPainter : BaseEditPainter {
		protected override void DrawContent(ControlGraphicsInfoArgs info) {
			base.DrawContent(info);
			DrawCheck(info);
		}
		public override void Draw(ControlGraphicsInfoArgs info) {
			base.Draw(info);
		}
		/// <summary>
		/// The base background is painted first; the in-place skin background then goes over it.
		/// </summary>
		protected override void DrawBackgroundCore(ControlGraphicsInfoArgs info) {
			base.DrawBackgroundCore(info);
			DrawSkinInplaceBackground(info);
		}
		protected override void DrawParentBackground(BaseEditViewInfo vi, GraphicsCache cache) {
			DrawParentBackground(vi, cache, vi.Bounds);
		}
		protected virtual void DrawCheck(ControlGraphicsInfoArgs info) {
			BaseCheckEditViewInfo info2 = info.ViewInfo as BaseCheckEditViewInfo;
			info2.CheckInfo.Cache = info.Cache;
			info2.CheckInfo.IsDrawOnGlass = info.IsDrawOnGlass;
			CheckEditViewInfo viewInfo = info2 as CheckEditViewInfo;
			if(viewInfo != null) {
				viewInfo.CheckSvgPalette();
			}
			// The caption rectangle is saved because it may be emptied below, and the finally
			// block must put it back.
			Rectangle r = info2.CheckInfo.CaptionRect;
			try {
				// When field bindings are shown and there is binding text, emptying the caption
				// rectangle keeps the caption from being drawn for this pass.
				if(BaseEditViewInfo.ShowFieldBindings && info2.GetDataBindingText() != "")
					info2.CheckInfo.CaptionRect = Rectangle.Empty;
				// If the animator draws a frame for the owner editor (id 0), only the caption is
				// drawn over it; otherwise the whole check object is painted.
				if(XtraAnimator.Current.DrawFrame(info.Cache, info2.OwnerEdit, 0))
					info2.CheckPainter.DrawCaption(info2.CheckInfo);
				else
					info2.CheckPainter.DrawObject(info2.CheckInfo);
			}
			finally {
				// Clearing the cache and restoring the rectangle leaves the view info as it was,
				// even if drawing throws.
				info2.CheckInfo.Cache = null;
				info2.CheckInfo.CaptionRect = r;
			}
		}
  }    
}
