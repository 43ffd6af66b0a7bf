/*
 * Paints one step progress bar item: its indicator, then its first and second content blocks. For
 * each part it builds custom-draw arguments and registers default-draw delegates that close over
 * the cache, view info and arguments. It then raises the owner's custom-draw event and calls
 * DefaultDraw, which runs those delegates unless a handler set Handled. Overridable methods do the
 * actual filling, outlining and image drawing.
 */
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Html;
using DevExpress.XtraEditors.ViewInfo;
using System.Drawing;
namespace DevExpress.XtraEditors.Drawing {
	public class StepProgressBarItemPainter {
		public virtual void Draw(ControlGraphicsInfoArgs info, ViewInfo.StepProgressBarItemViewInfo viewInfo) {
			DrawIndicator(info, viewInfo);
			DrawContentBlock(info, viewInfo.FirstBlockInfo);
			DrawContentBlock(info, viewInfo.SecondBlockInfo);
		}
		/// <summary>
		/// The shadow, fill and border actions are registered only when the default indicator is
		/// shown; the image action is always registered, last, so it draws over them.
		/// </summary>
		protected void DrawIndicator(ControlGraphicsInfoArgs info, ViewInfo.StepProgressBarItemViewInfo viewInfo) {
		  StepProgressBarItemIndicatorCustomDrawEventArgs customDrawArgs = new StepProgressBarItemIndicatorCustomDrawEventArgs(info.Cache, viewInfo);
			if(viewInfo.ShouldDrawDefaultIndicator) {
				DrawDefaultIndicator(info.Cache, viewInfo, customDrawArgs);
			}
			// The arguments' image was captured at construction; a null image draws nothing.
			customDrawArgs.SetDefaultDrawImage(delegate() {
				if(customDrawArgs.Image != null)
					DrawIndicatorImage(info, customDrawArgs.ImageBounds, customDrawArgs.Image);
			});
			viewInfo.CustomDrawOwner.RaiseCustomDrawItemIndicator(customDrawArgs);
			// DefaultDraw runs all registered actions in order: shadow, fill, border, image.
			customDrawArgs.DefaultDraw();
		}
		protected virtual void DrawIndicatorImage(ControlGraphicsInfoArgs info, Rectangle bounds, Image image) {
			info.Cache.DrawImage(image, bounds);
		}
		private void DrawDefaultIndicator(GraphicsCache cache, ViewInfo.StepProgressBarItemViewInfo viewInfo, StepProgressBarItemIndicatorCustomDrawEventArgs customDrawArgs) {
			// The indicator rectangle is computed once and shared by the shadow, fill and border
			// delegates. They use it rather than the arguments' IndicatorBounds, and the shadow
			// uses only its top-left corner.
			Rectangle bounds = viewInfo.GetIndicatorBoundsForDraw();
			customDrawArgs.SetDefaultDrawIndicatorShadow(delegate() {
				// Evaluated when the delegate runs, not when it is registered, using whether the
				// item is active at that time.
				if(viewInfo.ControlViewInfo.ShouldDrawShadows(false, customDrawArgs.Item.IsActive))
					DrawShadow(cache, bounds.Location, customDrawArgs);
			});
			customDrawArgs.SetDefaultDrawFillIndicator(delegate() {
				if(viewInfo.ShouldFillIndicator)
					FillIndicator(cache, bounds, customDrawArgs);
			});
			customDrawArgs.SetDefaultDrawIndicatorBorder(delegate() {
				DrawIndicatorBorder(cache, bounds, customDrawArgs);
			});
		}
		/// <summary>
		/// Fills the ellipse inscribed in bounds with the arguments' background brush; the border
		/// uses the same rectangle, so the outline and fill line up.
		/// </summary>
		protected virtual void FillIndicator(GraphicsCache cache, Rectangle bounds, StepProgressBarItemIndicatorCustomDrawEventArgs customDrawArgs) {
			cache.FillEllipse(customDrawArgs.GetIndicatorBackgroundBrush(), bounds);
		}
		private void DrawShadow(GraphicsCache cache, Point location, StepProgressBarItemIndicatorCustomDrawEventArgs customDrawArgs) {
			customDrawArgs.GetIndicatorShadow().Draw(cache, location);
		}
		protected virtual void DrawIndicatorBorder(GraphicsCache cache, Rectangle bounds, StepProgressBarItemIndicatorCustomDrawEventArgs customDrawArgs) {
			cache.DrawEllipse(customDrawArgs.GetIndicatorBorderPen(), bounds);
		}
		protected virtual void DrawContentBlock(ControlGraphicsInfoArgs info, ViewInfo.StepProgressBarItemContentBlockViewInfo blockInfo) {
			// Caption, description and image are registered in that order, so DefaultDraw paints
			// the image last.
			StepProgressBarItemContentBlockCustomDrawEventArgs customDrawArgs = new StepProgressBarItemContentBlockCustomDrawEventArgs(info.Cache, blockInfo);
			customDrawArgs.SetDefaultDrawCaption(delegate() {
				DrawContentBlockCaption(info, blockInfo);
			});
			customDrawArgs.SetDefaultDrawDescription(delegate() {
				DrawContentBlockDescription(info, blockInfo);
			});
			customDrawArgs.SetDefaultDrawImage(delegate() {
				if(customDrawArgs.Image != null)
					DrawContentBlockImage(info, blockInfo, customDrawArgs);
			});			
			blockInfo.CustomDrawOwner.RaiseCustomDrawItemContentBlock(customDrawArgs);
			customDrawArgs.DefaultDraw();
		}
		/// <summary>
		/// Caption and description are drawn through paint proxies from the block view info, which
		/// receive the full graphics info rather than just the cache.
		/// </summary>
		protected virtual void DrawContentBlockCaption(ControlGraphicsInfoArgs info, ViewInfo.StepProgressBarItemContentBlockViewInfo blockInfo) {
			blockInfo.GetCaptionPaintProxy().Draw(info);
		}
		protected virtual void DrawContentBlockDescription(ControlGraphicsInfoArgs info, ViewInfo.StepProgressBarItemContentBlockViewInfo blockInfo) {
			blockInfo.GetDescriptionPaintProxy().Draw(info);
		}
		/// <summary>
		/// Draws the arguments' image at the block view info's ImageBounds.
		/// </summary>
		protected virtual void DrawContentBlockImage(ControlGraphicsInfoArgs info, ViewInfo.StepProgressBarItemContentBlockViewInfo blockInfo, StepProgressBarItemContentBlockCustomDrawEventArgs e) {
			info.Cache.DrawImage(e.Image, blockInfo.ImageBounds);
		}
	}
}
