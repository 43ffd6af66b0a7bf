/*
 * Adjusts brightness, contrast and saturation through one GDI+ color matrix. Apply uses it to
 * render a new bitmap, and the preview interface hands the same matrix to the on-screen draw
 * without building a bitmap.
 */
using DevExpress.Utils.Drawing;
using System.Drawing;
using System.Drawing.Imaging;
namespace DevExpress.XtraEditors.ImageEditor {
	public class ColorAdjustOperation : BaseCachedGraphicOperation, ISupportDrawPreview {
		/// <summary>
		/// Luminance weights for the saturation mix; at saturation -100 every output channel
		/// becomes this weighted gray.
		/// </summary>
		const float lumR = 0.3086f, lumG = 0.6094f, lumB = 0.082f;
		public ColorAdjustOperation(int brightnessPercent, int contrastPercent, int saturationPercent) {
			Brightness = brightnessPercent;
			Contrast = contrastPercent;
			Saturation = saturationPercent;
		}
		public int Brightness { get; protected set; }
		public int Contrast { get; protected set; }
		public int Saturation { get; protected set; }
		/// <summary>
		/// All three at zero produce an identity matrix.
		/// </summary>
		public override bool IsEmpty => Brightness == 0 && Contrast == 0 && Saturation == 0;
		public override Image Apply(Image input) {
			ColorMatrix cm = GetColorMatrix();
			// Indexed formats switch to 32bpp ARGB because GDI+ cannot create a Graphics on an
			// indexed bitmap.
			Image output = new Bitmap(input.Width, input.Height, (input.PixelFormat & PixelFormat.Indexed) != 0 ? PixelFormat.Format32bppArgb : input.PixelFormat);
			using(Graphics gr = Graphics.FromImage(output)) {
				using(ImageAttributes ia = new ImageAttributes()) {
					ia.SetColorMatrix(cm);
					gr.DrawImage(input, new Rectangle(0, 0, input.Width, input.Height), 0, 0, input.Width, input.Height, GraphicsUnit.Pixel, ia);
				}
			}
			return output;
		}
		ColorMatrix GetColorMatrix() {
			float b = Brightness / 100f;
			float c = Contrast / 100f;
			c += 1f;
			// The offset keeps mid-gray fixed while scaling: contrast 50 gives c 1.5 and co -0.25,
			// so 0.5 maps to 0.5*1.5-0.25 = 0.5.
			float co = (1f - c) / 2f;
			float s = Saturation / 100f;
			s += 1;
			float coSr = (1f - s) * lumR;
			float coSg = (1f - s) * lumG;
			float coSb = (1f - s) * lumB;
			ColorMatrix cm = new ColorMatrix(
			   new float[][]
				{
			   new float[] {c * (coSr + s), c * coSr, c * coSr, 0, 0},
			   new float[] {c * coSg , c * (coSg + s), c * coSg, 0, 0},
			   new float[] {c * coSb , c * coSb, c * (coSb + s), 0, 0},
			   new float[] {0, 0, 0, 1, 0},
			   new float[] {co+b, co + b, co+b, 0, 1}
				});
			return cm;
		}
		void ISupportDrawPreview.BeforeContentDraw(BeforeContentDrawEventArgs e) {
			e.CustomColorMatrix = GetColorMatrix();
		}
		void ISupportDrawPreview.AfterContentDraw(AfterContentDrawEventArgs e) {
		}
	}
}
