/*
 * Draws a picture edit's image, preferring a DirectX bitmap cached on the owning PictureEdit and
 * falling back to the paint object's GDI+ calls. Each DrawImage overload first calls
 * DrawDirectXImage, which returns false when the paint is not DirectX, when the previous image is
 * being drawn, when cached resources are not allowed, or when the owner is not a PictureEdit. The
 * cached bitmap is rebuilt only when it is missing or its size differs from the image size.
 */
namespace DevExpress.XtraEditors.Controls {
	using System.Drawing;
	using System.Drawing.Imaging;
	using DevExpress.Utils.Drawing;
	using DevExpress.Utils.DirectXPaint;
	using DevExpress.XtraEditors.ViewInfo;
	using DevExpress.XtraEditors;
	public static class PictureEditImagePaintHelper {
		public static void DrawImage(GraphicsCache cache, PictureEditViewInfo vi, Image image, RectangleF destRect, bool prevImage) {
			// The whole image serves as the source rectangle.
			if(DrawDirectXImage(cache, vi, image, destRect, new RectangleF(Point.Empty, image.Size), null, prevImage))
				return;
			cache.Paint.DrawImage(cache.Graphics, image, destRect);
		}
		public static void DrawImage(GraphicsCache cache, PictureEditViewInfo vi, Image image, RectangleF destRect, RectangleF srcRect, bool prevImage) {
			if(DrawDirectXImage(cache, vi, image, destRect, srcRect, null, prevImage))
				return;
			cache.Paint.DrawImage(cache.Graphics, image, destRect, srcRect, GraphicsUnit.Pixel);
		}
		public static void DrawImage(GraphicsCache cache, PictureEditViewInfo vi, Image image, Rectangle destRect, Rectangle srcRect, bool prevImage) {
			if(DrawDirectXImage(cache, vi, image, destRect, srcRect, null, prevImage))
				return;
			cache.Paint.DrawImage(cache.Graphics, image, destRect, srcRect, GraphicsUnit.Pixel);
		}
		public static void DrawImage(GraphicsCache cache, PictureEditViewInfo vi, Image image, Rectangle destRect, RectangleF srcRect, ColorMatrix matrix, bool prevImage) {
			if(DrawDirectXImage(cache, vi, image, destRect, srcRect, matrix, prevImage))
				return;
			// In the GDI+ fallback the colour matrix needs its own drawing call; the DirectX path
			// passes it straight to DrawDirectXImage.
			cache.Paint.DrawImageWithColorMatrix(cache.Graphics, image, destRect, srcRect.X, srcRect.Y, srcRect.Width, srcRect.Height, matrix);
		}
		static bool DrawDirectXImage(GraphicsCache cache, PictureEditViewInfo vi, Image image, RectangleF destRect, RectangleF srcRect, ColorMatrix matrix, bool prevImage) {
			DirectXPaint directXPaint = cache.Paint as DirectXPaint;
			if(directXPaint == null || prevImage || directXPaint.AllowUseControlCachedResource == false) return false;
			PictureEdit pe = vi.OwnerEdit as PictureEdit;
			if(pe == null) return false;
			Size sourceSize = image.Size;
			// Only sizes are compared, so a cached bitmap whose size matches the image is reused
			// as it is.
			if(pe.CachedDirectXImage != null && pe.CachedDirectXImage.Size != image.Size)
				pe.ReleaseCachedDirectXBitmap();
			if(pe.CachedDirectXImage == null)
				pe.CachedDirectXImage = new DirectXImage(directXPaint.CreateBitmapInternal(image), sourceSize);
			directXPaint.DrawDirectXImage(pe.CachedDirectXImage, destRect, srcRect, matrix);
			return true;
		}
	}
}
