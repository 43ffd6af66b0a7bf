/*
 * Cross-fades a text editor's old display text into its new one. The constructor passes the range
 * 0 to 1 to the base float animation, and its Value is used as the weight of the new text, with 1
 * - Value for the old. On each frame, FrameStepCore blends the two text colors and Invalidate
 * repaints the editor area. Draw uses one of two paths. With DirectX paint it draws both strings
 * directly at opposite alphas. Otherwise it renders each string once into a bitmap and blends the
 * two bitmaps with opacity matrices. On the final frame the editor's string colors are marked
 * dirty and the bitmaps are disposed.
 */
using DevExpress.Utils.Drawing.Animation;
using DevExpress.Utils.DirectXPaint;
using System.ComponentModel.Design;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Controls;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Paint;
namespace DevExpress.XtraEditors.ViewInfo {
	public class TextEditValueAnimationInfo : FloatAnimationInfo {
		public TextEditValueAnimationInfo(TextEditViewInfo viewInfo, int duration, string prev, string current) : base(viewInfo, viewInfo.ValueChangeAnimationId, duration, 0, 1f, true) {
			ViewInfo = viewInfo;
			PrevDisplayText = prev;
			DisplayText = current;
			// The animation runs on its own thread only when the owner control is an
			// IDirectXClient with DirectX paint turned on; in every other case RunThread is false.
			this.RunThread = ((ISupportXtraAnimation)ViewInfo).OwnerControl is IDirectXClient client ? client.UseDirectXPaint : false;
		}
		public TextEditViewInfo ViewInfo{get;protected set;}
		public string PrevDisplayText { get; protected set; }
		public string DisplayText { get; protected set; }
		public Color PrevDisplayTextForeColor { get; protected set; }
		public Color DisplayTextForeColor { get; protected set; }
		public Image PrevImage { get; protected set; }
		public Image CurrImage { get; protected set; }
		public void CheckImages(TextEditPainter painter, AppearanceObject app, ControlGraphicsInfoArgs e, Rectangle bounds) {
			// Each bitmap is built once and then reused. When the bounds are empty,
			// CreateTextImage returns null, so the next call tries again.
			if(PrevImage == null) PrevImage = CreateTextImage(painter, e, app, PrevDisplayText, bounds);
			if(CurrImage == null) CurrImage = CreateTextImage(painter, e, app, DisplayText, bounds);
		}
		Image CreateTextImage(TextEditPainter painter, ControlGraphicsInfoArgs e, AppearanceObject app, string text, Rectangle bounds) {
			// A zero or negative size yields no image, and Draw skips a null image.
			if(bounds.Width <= 0 || bounds.Height <= 0) return null;
		 // DrawString paints through e, so e.Graphics is redirected to the bitmap below. These
		 // originals are restored after the using blocks, so later painting goes back to the
		 // control.
		 Graphics currentGraphics = e.Graphics;
			XPaint currentPaint = e.Cache.Paint;
			Image image = new Bitmap(bounds.Width, bounds.Height);
			using(Graphics src = Graphics.FromImage(image)) {
				using(BufferedGraphics grafx = BufferedGraphicsManager.Current.Allocate(src, new Rectangle(Point.Empty, bounds.Size))) {
					Graphics g = grafx.Graphics;
					using(GraphicsCache cache = new GraphicsCache(g, e.Cache.ScaleDPI)) {
						cache.SetActiveSkinInfo(ViewInfo.GetLookAndFeel().ActiveLookAndFeel);
						// Points the painter's target at the off-screen buffer for the duration of
						// this render.
						e.Graphics = g;
						cache.Graphics.Clear(Color.Transparent);
						// Shifts drawing so that bounds given in control coordinates land at the
						// bitmap origin; bounds at (10, 5) therefore draw to pixel (0, 0).
						cache.Graphics.TranslateTransform(-bounds.X, -bounds.Y);
						app.DrawBackground(cache, bounds);
						cache.Graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias;
						painter.DrawString(e, bounds, text, app, app.ForeColor);
						// Copies the buffered drawing into the bitmap's Graphics before the buffer
						// is disposed.
						grafx.Render();
					}
				}
			}
			e.Cache.Paint = currentPaint;
			e.Graphics = currentGraphics;
			return image;
		}
		protected override void FrameStepCore(float k) {
			base.FrameStepCore(k);
			// The old text moves toward the back color as the new text moves toward the fore
			// color; at Value 0.25 the old text is three quarters of the way to the fore color.
			PrevDisplayTextForeColor = CalcColor(1 - Value);
			DisplayTextForeColor = CalcColor(Value);
		}
		public override void FrameStep() {
			base.FrameStep();
			// Marking the colors dirty makes normal painting recompute the string colors once the
			// animation ends.
			if(IsFinalFrame) {
				ViewInfo.IsStringInfoColorsDirty = true;
				if(PrevImage != null) PrevImage.Dispose();
				if(CurrImage != null) CurrImage.Dispose();
			}
		}
		protected Color CalcColor(float val) {
			// The endpoints return the exact appearance colors. Other values blend each channel
			// linearly, truncate, and use alpha 255; for example, back R 255, fore R 0 and val
			// 0.25 give 255 - 63.75 = 191.25, which becomes 191.
			if(val == 0) return ViewInfo.PaintAppearance.BackColor;
			if(val == 1) return ViewInfo.PaintAppearance.ForeColor;
			float fR = ViewInfo.PaintAppearance.BackColor.R + (ViewInfo.PaintAppearance.ForeColor.R - ViewInfo.PaintAppearance.BackColor.R) * val;
			float fG = ViewInfo.PaintAppearance.BackColor.G + (ViewInfo.PaintAppearance.ForeColor.G - ViewInfo.PaintAppearance.BackColor.G) * val;
			float fB = ViewInfo.PaintAppearance.BackColor.B + (ViewInfo.PaintAppearance.ForeColor.B - ViewInfo.PaintAppearance.BackColor.B) * val;
		 return Color.FromArgb(255, (int)fR, (int)fG, (int)fB);
		}
		protected Color CalcTransparentColor(float opaticy) {
			// Keeps the fore color's RGB and scales only the alpha; an opacity of 0.5 gives alpha
			// 127 after truncation.
			return Color.FromArgb((int)(255 * opaticy), ViewInfo.PaintAppearance.ForeColor);
		}
		protected override void Invalidate() {
		 Control owner = ((ISupportXtraAnimation)ViewInfo).OwnerControl;
			// An editor without an owner control has nothing to repaint.
			if(owner == null) return;
			// A standalone editor repaints its whole Bounds. An in-place editor repaints only when
			// InplaceAnimationBounds is set; otherwise no invalidation happens.
			if(ViewInfo.InplaceType == Utils.Menu.PopupMenuEditType.Standalone || !ViewInfo.InplaceAnimationBounds.IsEmpty) {
				Rectangle r = ViewInfo.InplaceType == Utils.Menu.PopupMenuEditType.Standalone ? ViewInfo.Bounds : ViewInfo.InplaceAnimationBounds;
				XtraAnimator.Current.Invalidate(owner, r);
			}
		}
		public void Draw(GraphicsCache cache, ControlGraphicsInfoArgs e, Rectangle r) {
			TextEditViewInfo viewInfo = (TextEditViewInfo)e.ViewInfo;
			TextEditPainter painter = (TextEditPainter)(viewInfo.Painter);
			// A string whose alpha works out to 0 is skipped; at Value 1, for instance, the old
			// text is not drawn at all.
			if(cache.UseDirectXPaint) {
				var color = CalcTransparentColor(1 - Value);
				if(color.A > 0) painter.DrawString(e, r, PrevDisplayText, viewInfo.PaintAppearance, color);
				color = CalcTransparentColor(Value);
				if(color.A > 0) painter.DrawString(e, r, DisplayText, viewInfo.PaintAppearance, color);
			} else {
				// In the GDI path the bitmaps are created lazily on first draw, sized to r.
				CheckImages(painter, viewInfo.PaintAppearance, e, r);
				if(PrevImage != null) e.Cache.Paint.DrawImageWithColorMatrix(e.Graphics, PrevImage, r, 0, 0, r.Width, r.Height, ImageColorizer.GetOpacityColorMatrix(1 - Value));
				if(CurrImage != null) e.Cache.Paint.DrawImageWithColorMatrix(e.Graphics, CurrImage, r, 0, 0, r.Width, r.Height, ImageColorizer.GetOpacityColorMatrix(Value));
			}
		}
	}
}
