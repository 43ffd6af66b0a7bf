/*
 * Rotates an image by any angle around its center, both when rendering a bitmap and while drawing
 * the preview. BeforeContentDraw clips to the screen rectangle, pushes the rotation onto the
 * graphics and keeps the clip state in a field. AfterContentDraw must follow to reset the
 * transform and restore that clip.
 */
using DevExpress.Utils.Drawing;
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Linq;
namespace DevExpress.XtraEditors.ImageEditor {
	public class RotateOperation : BaseGraphicOperation, ISupportDrawPreview {
		GraphicsClipState state;
		public RotateOperation(float angle) {
			Angle = angle;
		}
		public float Angle { get; protected set; }
		public override bool IsEmpty => Angle == 0;
		public override bool Combine(BaseGraphicOperation input) {
			var other = input as RotateOperation;
			if(other == null) return false;
			// Angles add, so 30 followed by 45 merges into one 75-degree rotation.
			Angle += other.Angle;
			return true;
		}
		public override Image Apply(Image input) {
			float angle = Angle;
			// Integer division: a width of 101 gives a pivot of 50.
			float iw = Math.Abs(input.Width / 2);
			float ih = Math.Abs(input.Height / 2);
			Rectangle r = new Rectangle(0, 0, input.Width, input.Height);
			// r equals the input size, so these offsets are zero and the output keeps the input
			// dimensions; corners rotated past the edges are cut off.
			int swidth = (r.Width - input.Width) / 2;
			int sheight = (r.Height - input.Height) / 2;
			Bitmap bmp = new Bitmap(r.Width, r.Height, PixelFormat.Format32bppPArgb);
			using(Graphics gr = Graphics.FromImage(bmp)) {
				gr.TranslateTransform(iw + swidth, ih + sheight);
				gr.RotateTransform(angle);
				gr.TranslateTransform(-iw - swidth, -ih - sheight);
				gr.DrawImage(input, new Rectangle(swidth, sheight, input.Width, input.Height));
			}
			return bmp;
		}
		void ISupportDrawPreview.BeforeContentDraw(BeforeContentDrawEventArgs e) {
			state = e.GraphicsInfo.Cache.ClipInfo.SaveAndSetClip(Rectangle.Round(e.ScreenRect));
			float angle = Angle;
			float iw = Math.Abs(e.ScreenRect.Width / 2f);
			float ih = Math.Abs(e.ScreenRect.Height / 2f);
			float xmpx = e.ScreenRect.X;
			float xmpy = e.ScreenRect.Y;
			float x = xmpx + iw;
			float y = xmpy + ih;
			// In Prepend order, the last call acts first on drawn points: shift the center to the
			// origin, rotate, then shift back.
			e.GraphicsInfo.Paint.TranslateTransform(e.GraphicsInfo.Graphics, x, y, MatrixOrder.Prepend);
			e.GraphicsInfo.Paint.RotateTransform(e.GraphicsInfo.Graphics, angle, MatrixOrder.Prepend);
			e.GraphicsInfo.Paint.TranslateTransform(e.GraphicsInfo.Graphics, -x, -y, MatrixOrder.Prepend);
		}
		void ISupportDrawPreview.AfterContentDraw(AfterContentDrawEventArgs e) {
			e.GraphicsInfo.Paint.ResetTransform(e.GraphicsInfo.Graphics);
			if(state != null)
				e.GraphicsInfo.Cache.ClipInfo.RestoreClipRelease(state);
		}
	}
}
