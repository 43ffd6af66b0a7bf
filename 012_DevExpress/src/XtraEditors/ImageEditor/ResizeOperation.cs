/*
 * Scales an image to a fixed size with high-quality bicubic GDI+ settings, keeping the source DPI.
 */
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
namespace DevExpress.XtraEditors.ImageEditor {
	public class ResizeOperation : BaseCachedGraphicOperation {
		public ResizeOperation(Size value) {
			Value = value;
		}
		public Size Value { get; protected set; }
		public override Image Apply(Image input) {
			Rectangle destRect = new Rectangle(0, 0, Value.Width, Value.Height);
			// A width or height of zero makes the Bitmap constructor throw.
			Bitmap b = new Bitmap(Value.Width, Value.Height);
			b.SetResolution(input.HorizontalResolution, input.VerticalResolution);
			using(var gr = Graphics.FromImage(b)) {
				gr.InterpolationMode = InterpolationMode.HighQualityBicubic;
				gr.PixelOffsetMode = PixelOffsetMode.HighQuality;
				// SourceCopy writes pixels over the blank target instead of blending them.
				gr.CompositingMode = CompositingMode.SourceCopy;
				gr.CompositingQuality = CompositingQuality.HighQuality;
				gr.SmoothingMode = SmoothingMode.HighQuality;
				using(var wrapMode = new ImageAttributes()) {
					// Mirrored tiling makes edge interpolation sample reflected pixels rather than
					// transparent ones, avoiding a faint border.
					wrapMode.SetWrapMode(WrapMode.TileFlipXY);
					gr.DrawImage(input, destRect, 0, 0, input.Width, input.Height, GraphicsUnit.Pixel, wrapMode);
				}
			}
			return b;
		}
	}
}
