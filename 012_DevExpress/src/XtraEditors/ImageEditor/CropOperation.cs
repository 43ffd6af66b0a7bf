/*
 * Cuts a rectangle out of an image, and merges consecutive crops by shifting the stored rectangle.
 */
using DevExpress.Utils.Drawing;
using System.Drawing;
using System.Drawing.Imaging;
namespace DevExpress.XtraEditors.ImageEditor {
	public class CropOperation : BaseGraphicOperation {
		public CropOperation(Rectangle rect) {
			Rect = rect;
		}
		public Rectangle Rect { get; protected set; }
		public override bool IsValid => Rect.Width > 0 && Rect.Height > 0;
		public override bool Combine(BaseGraphicOperation input) {
			var crop = input as CropOperation;
			if(IsValid && crop != null && crop.IsValid) {
				Rectangle rect = Rect;
				// Only the position moves and the size stays: (10,10,50,50) combined with a crop
				// at (5,5) becomes (15,15,50,50).
				rect.Offset(crop.Rect.Location);
				Rect = rect;
				return IsValid;
			}
			return false;
		}
		public override Image Apply(Image input) {
			Bitmap bmp = null;
			Rectangle rect = Rect;
			// The new bitmap matches the rectangle's size, and the crop offset is applied through
			// DrawImage's source coordinates.
			bmp = new Bitmap(rect.Width, rect.Height, PixelFormat.Format32bppPArgb);
			using(Graphics gr = Graphics.FromImage(bmp)) {
				gr.DrawImage(input, new Rectangle(0, 0, rect.Width, rect.Height), rect.X, rect.Y, rect.Width, rect.Height, GraphicsUnit.Pixel);
			}
			return bmp;
		}
	}
}
