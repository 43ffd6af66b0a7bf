/*
 * Paints an HTML content control inside its DisplayRect and, in design mode, adds an overlay. Draw
 * saves the cache's transform and clip, clips, runs the DrawBackground and DrawHtml hooks, and
 * restores both before the overlay. As a result, the dashed border around Bounds and the link text
 * are not clipped to DisplayRect.
 */
using System.Drawing;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.Utils.Html;
namespace DevExpress.XtraEditors.Drawing {
	public class HtmlContentControlPainter {
		public void Draw(GraphicsCache cache, HtmlContentControlViewInfo viewInfo) {
			IDxMatrix transform = cache.GetTransform();
			GraphicsClipState state = cache.SaveClip();
			cache.SetClip(viewInfo.DisplayRect, false);
			DrawBackground(cache, viewInfo);
			DrawHtml(cache, viewInfo);
			cache.SetTransform(transform);
			cache.RestoreClipRelease(state);
			if(viewInfo.IsDesignMode) {
				DrawDesignTimeElements(cache, viewInfo);
			}
		}
		/// <summary>
		/// Empty by default; an override paints behind the HTML, within the clip set by Draw.
		/// </summary>
		protected virtual void DrawBackground(GraphicsCache cache, HtmlContentControlViewInfo viewInfo) {
		}
		protected virtual void DrawHtml(GraphicsCache cache, HtmlContentControlViewInfo viewInfo) {
			// The cast throws when the view info's owner does not implement ISupportLookAndFeel.
			using(GraphicsCacheDxHtmlWrapper wrapper = new GraphicsCacheDxHtmlWrapper(cache, ((DevExpress.LookAndFeel.ISupportLookAndFeel)viewInfo.Owner).LookAndFeel)) {
				viewInfo.Element.Draw(wrapper);
			}
		}
		protected void DrawDesignTimeElements(GraphicsCache cache, HtmlContentControlViewInfo viewInfo) {
			DrawDesignTimeBorder(cache, viewInfo.Bounds);
			DrawDesignTimeLink(cache, viewInfo);
		}
		protected virtual void DrawDesignTimeBorder(GraphicsCache cache, System.Drawing.Rectangle bounds) {
			// Shrinking by one keeps the one-pixel outline inside bounds: 100 by 50 bounds at 0,0
			// give an outline over pixels 0 to 99 and 0 to 49.
			Rectangle r = new Rectangle(bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1);
			using(Pen pen = new Pen(Color.Red)) {
				pen.DashPattern = new float[] { 5, 5 };
				cache.DrawRectangle(pen, r);
			}
		}
		protected virtual void DrawDesignTimeLink(GraphicsCache cache, HtmlContentControlViewInfo viewInfo) {
			// Nothing is drawn when the link area has no positive width or height.
			if(viewInfo.DesignLinkBounds.Width <= 0 || viewInfo.DesignLinkBounds.Height <= 0) return;
			using(AppearanceObject designLinkAppearance = new AppearanceObject()) {
				designLinkAppearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap;
				designLinkAppearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center;
				designLinkAppearance.ForeColor = Color.FromArgb(0x25, 0x80, 0xdc);
				designLinkAppearance.FontStyleDelta = FontStyle.Underline;
				designLinkAppearance.DrawString(cache, HtmlContentControlViewInfo.DesignLinkText, viewInfo.DesignLinkBounds);
			}
		}
	}
}
