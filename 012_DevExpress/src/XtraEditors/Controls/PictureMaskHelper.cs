/*
 * Produces copies of an image cut to a circle, a rounded rectangle or a custom bitmap mask. The
 * public methods choose a mask size. CalcDestRect places the mask with CalcMaskRectangle, using
 * margins, size and layout mode, applies the offset and clips the result to the image to get the
 * source region. The Core methods render the shape into a pattern bitmap, draw the source region
 * into a new bitmap and scale each pixel's alpha by the pattern's alpha. Custom masks are instead
 * drawn over the image. Empty regions, zero sizes and oversized radii give null.
 */
namespace DevExpress.XtraEditors.Controls {
	using System;
	using System.Drawing.Drawing2D;
	using System.Drawing.Imaging;
	using System.Drawing;
	using System.Runtime.InteropServices;
	public static class PictureMaskHelper {
		/// <summary>
		/// The ellipse spans 0 to diameter-1 so it fits inside a bitmap of that size; for diameter
		/// 10 it is (0,0,9,9), and diameters 0 or 1 still give a 1-pixel ellipse.
		/// </summary>
		public static GraphicsPath GetCircularPath(int diameter) {
			GraphicsPath path = new GraphicsPath();
			int value = Math.Max(1, diameter - 1);
			path.AddEllipse(0, 0, value, value);
			return path;
		}
		/// <summary>
		/// Placement follows the defaults of a freshly constructed options object. Interpolation is
		/// turned on only when the target is smaller in both dimensions, for example 50x50 taken
		/// from a 200x100 source.
		/// </summary>
		public static System.Drawing.Image CreateRoundedRectMaskImage(System.Drawing.Image source, Size destSize, int radius) {
			if(source == null) return null;
			PictureEditOptionsMask options = new PictureEditOptionsMask(null);
			Rectangle sourceRect = CalcDestRect(source, options, destSize);
			bool useInterpolation = destSize.Width < source.Width && destSize.Height < source.Height;
			return CreateRoundedRectMaskImageCore(source, destSize, sourceRect, radius, useInterpolation);
		}
		public static System.Drawing.Image CreateRoundedRectMaskImage(System.Drawing.Image image, PictureEditOptionsMask options) {
			int maxWidth = Math.Max(0, image.Width - options.Margin.Horizontal);
			int maxHeight = Math.Max(0, image.Height - options.Margin.Vertical);
			// A missing or non-positive options.Size fills the area inside the margins; for
			// example, a 200x100 image with 20 pixels of horizontal margin gives a width of 180.
			Size destSize = (options.Size.Width <= 0 || options.Size.Height <= 0) ? new Size(maxWidth, maxHeight) : options.Size;
			if(destSize.Width == 0 || destSize.Height == 0) return null;
			Rectangle sourceRect = CalcDestRect(image, options, destSize);
			// The clipped region's own size is the output size, so pixels are copied 1:1 without
			// scaling and interpolation stays off.
			return CreateRoundedRectMaskImageCore(image, sourceRect.Size, sourceRect, options.RectCornerRadius, false);
		}
		static System.Drawing.Image CreateRoundedRectMaskImageCore(System.Drawing.Image source, Size destSize, Rectangle sourceRect, int radius, bool useInterpolation) {
			// The radius may be at most half the shorter side: for 100x40 the limit is 20, so
			// radius 21 gives null.
			if(destSize.Width == 0 || destSize.Height == 0 || radius > Math.Min(destSize.Width, destSize.Height) / 2) return null;
			GraphicsPath roundRectPath = GetRoundedRectPath(destSize, radius);
			Bitmap roundCornerMask = new Bitmap(destSize.Width, destSize.Height);
			using(Graphics graphics = Graphics.FromImage(roundCornerMask)) {
				// The bands between the corners are filled solid before the antialiased path adds
				// the rounded corners; a band is skipped when twice the radius reaches or exceeds
				// that side.
				int innerW = destSize.Width - radius * 2;
				if(innerW > 0)
					graphics.FillRectangle(Brushes.Black, radius, 0, innerW, destSize.Height);
				int innerH = destSize.Height - radius * 2;
				if(innerH > 0)
					graphics.FillRectangle(Brushes.Black, 0, radius, destSize.Width, innerH);
				graphics.SmoothingMode = SmoothingMode.HighQuality;
				graphics.FillPath(Brushes.Black, roundRectPath);
			}
			// The Bitmap overload disposes roundCornerMask in its finally block, so it is not
			// disposed here.
			Bitmap result = CreateImageCore(source, destSize, sourceRect, roundCornerMask, useInterpolation);
			roundRectPath.Dispose();
			return result;
		}
		public static System.Drawing.Image CreateCircleMaskImage(System.Drawing.Image source, int diameter) {
			if(source == null) return null;
			PictureEditOptionsMask options = new PictureEditOptionsMask(null);
			Size maskSize = new Size(diameter, diameter);
			Rectangle sourceRect = CalcDestRect(source, options, maskSize);
			bool useInterpolation = maskSize.Width < source.Width && maskSize.Height < source.Height;
			return CreateCircleMaskImageCore(source, maskSize, sourceRect, diameter, useInterpolation);
		}
		public static System.Drawing.Image CreateCircleMaskImage(System.Drawing.Image image, PictureEditOptionsMask options) {
			int maxWidth = Math.Max(0, image.Width - options.Margin.Horizontal);
			int maxHeight = Math.Max(0, image.Height - options.Margin.Vertical);
			// The diameter is the shorter side of either the margin area or options.Size; a 120x80
			// image with no margins and no size gives 80.
			int diameter = (options.Size.Width <= 0 || options.Size.Height <= 0) ? Math.Min(maxWidth, maxHeight) : Math.Min(options.Size.Width, options.Size.Height);
			if(diameter == 0) return null;
			Rectangle sourceRect = CalcDestRect(image, options, new Size(diameter, diameter));
			// The output takes the clipped region's size while the path keeps the full diameter,
			// so when the offset pushes the mask past the image edge only part of the circle
			// appears.
			return CreateCircleMaskImageCore(image, sourceRect.Size, sourceRect, diameter, false);
		}
		static System.Drawing.Image CreateCircleMaskImageCore(System.Drawing.Image source, Size destSize, Rectangle sourceRect, int diameter, bool useInterpolation) {
			if(sourceRect.Width == 0 || sourceRect.Height == 0)
				return null;
			GraphicsPath circlePath = GetCircularPath(diameter);
			Bitmap bitmap = CreateImageCore(source, destSize, sourceRect, circlePath, useInterpolation);
			circlePath.Dispose();
			return bitmap;
		}
		/// <summary>
		/// Only the alpha drawn into the pattern matters; the core overload multiplies it into the
		/// result.
		/// </summary>
		static Bitmap CreateImageCore(System.Drawing.Image image, Size destSize, Rectangle sourceRect, GraphicsPath path, bool useInterpolation) {
			Bitmap patternBitmap = new Bitmap(destSize.Width, destSize.Height);
			using(Graphics patternGraphics = Graphics.FromImage(patternBitmap)) {
				patternGraphics.SmoothingMode = SmoothingMode.HighQuality;
				patternGraphics.FillPath(Brushes.Black, path);
			}
			return CreateImageCore(image, destSize, sourceRect, patternBitmap, useInterpolation);
		}
		[System.Security.SecuritySafeCritical]
		static Bitmap CreateImageCore(System.Drawing.Image image, Size destSize, Rectangle sourceRect, Bitmap patternBitmap, bool useInterpolation) {
			Bitmap resultBitmap = new Bitmap(destSize.Width, destSize.Height);
			using(Graphics resultGraphics = Graphics.FromImage(resultBitmap)) {
				Rectangle destination = new Rectangle(0, 0, destSize.Width, destSize.Height);
				if(useInterpolation)
					resultGraphics.InterpolationMode = InterpolationMode.HighQualityBicubic;
				resultGraphics.DrawImage(image, destination, sourceRect, GraphicsUnit.Pixel);
			}
			var imageData = resultBitmap.LockBits(new Rectangle(Point.Empty, resultBitmap.Size), ImageLockMode.ReadWrite, PixelFormat.Format32bppArgb);
			var patternData = patternBitmap.LockBits(new Rectangle(Point.Empty, patternBitmap.Size), ImageLockMode.ReadWrite, PixelFormat.Format32bppArgb);
			try {
				// At 32 bits per pixel each row is exactly Width*4 bytes, so one copy covers the
				// whole bitmap; in the BGRA byte order every fourth byte, starting at index 3, is
				// alpha.
				int size = resultBitmap.Width * resultBitmap.Height * 4;
				byte[] result = new byte[size];
				byte[] mask = new byte[size];
				Marshal.Copy(imageData.Scan0, result, 0, size);
				Marshal.Copy(patternData.Scan0, mask, 0, size);
				for(int n = 3; n < result.Length; n += 4) {
					// The alpha is scaled by the mask's coverage: image alpha 255 under mask alpha
					// 128 becomes 128, and zero mask alpha makes the pixel fully transparent.
					float value = mask[n] / 255f;
					result[n] = (byte)(result[n] * value);
				}
				Marshal.Copy(result, 0, imageData.Scan0, size);
			}
			finally {
				resultBitmap.UnlockBits(imageData);
				patternBitmap.UnlockBits(patternData);
				patternBitmap.Dispose();
			}
			return resultBitmap;
		}
		/// <summary>
		/// Returns the mask's place in image pixels after the offset, clipped to the image bounds,
		/// so it may be smaller than the mask or empty.
		/// </summary>
		static Rectangle CalcDestRect(System.Drawing.Image image, PictureEditOptionsMask options, Size maskSize) {
			Rectangle bounds = new Rectangle(Point.Empty, image.Size);
			var destRect = CalcMaskRectangle(bounds, options, maskSize);
			destRect.Offset(options.Offset);
			destRect.Intersect(new Rectangle(Point.Empty, image.Size));
			return destRect;
		}
		/// <summary>
		/// Places the custom mask the same way as the built-in shapes, clips it to the image, and
		/// draws the mask bitmap over the visible part of the image.
		/// </summary>
		public static Image CreateCustomMaskImage(Image image, PictureEditOptionsMask options) {
			if(options.CustomMask == null)
				return null;
			Rectangle destBounds = new Rectangle(Point.Empty, image.Size);
			var tmpDestRect = CalcMaskRectangle(destBounds, options, options.CustomMask.Size);
			tmpDestRect.Offset(options.Offset);
			var destRect = destBounds;
			destRect.Intersect(tmpDestRect);
			// An empty intersection gives a zero area, and null is returned.
			if(destRect.Width * destRect.Height == 0)
				return null;
			var result = new Bitmap(destRect.Width, destRect.Height);
			using(var graphics = Graphics.FromImage(result)) {
				graphics.InterpolationMode = InterpolationMode.HighQualityBicubic;
				graphics.SmoothingMode = SmoothingMode.HighQuality;
				graphics.PixelOffsetMode = PixelOffsetMode.HighQuality;
				graphics.CompositingQuality = CompositingQuality.HighQuality;
				// Both points are relative to the clipped region's origin; when destRect starts at
				// (10,5), the image is drawn at (-10,-5) so that its visible part begins at the
				// bitmap's origin.
				var imageRect = new Point(destBounds.X - destRect.X, destBounds.Y - destRect.Y);
				var maskRect = new Point(tmpDestRect.X - destRect.X, tmpDestRect.Y - destRect.Y);
				graphics.DrawImage(image, imageRect.X, imageRect.Y, destBounds.Width, destBounds.Height);
				using(ImageAttributes wrapMode = new ImageAttributes()) {
					// TileFlipXY mirrors edge pixels while the mask is scaled, so its borders are
					// not blended with the area outside the mask.
					wrapMode.SetWrapMode(WrapMode.TileFlipXY);
					var maskBounds = new Rectangle(maskRect.X, maskRect.Y, tmpDestRect.Width, tmpDestRect.Height);
					graphics.DrawImage(options.CustomMask, maskBounds, 0, 0,
						options.CustomMask.Width, options.CustomMask.Height, GraphicsUnit.Pixel, wrapMode);
				}
			}
			return result;
		}
		/// <summary>
		/// Sizes the mask from options.Size, or from maskBestSize when that is not positive, inside
		/// the margin-reduced bounds, then anchors it by layout mode. The result can start at a
		/// negative position or extend beyond the bounds; callers clip it.
		/// </summary>
		static Rectangle CalcMaskRectangle(Rectangle maskRect, PictureEditOptionsMask options, Size maskBestSize) {
			Size actualMaskSize = (options.Size.Width <= 0 || options.Size.Height <= 0) ? maskBestSize : options.Size;
			Rectangle maskMarginBounds = new Rectangle(
				maskRect.X + options.Margin.Left,
				maskRect.Y + options.Margin.Top,
				Math.Max(0, maskRect.Width - options.Margin.Horizontal),
				Math.Max(0, maskRect.Height - options.Margin.Vertical)
			);
			switch(options.MaskLayoutMode) {
				case PictureEditMaskLayoutMode.TopLeft:
					return new Rectangle(maskMarginBounds.Left, maskMarginBounds.Top,
						actualMaskSize.Width, actualMaskSize.Height);
				case PictureEditMaskLayoutMode.TopRight:
					return new Rectangle(maskMarginBounds.Right - actualMaskSize.Width, maskMarginBounds.Top,
						actualMaskSize.Width, actualMaskSize.Height);
				case PictureEditMaskLayoutMode.TopCenter:
					return new Rectangle(maskMarginBounds.X + (maskMarginBounds.Width - actualMaskSize.Width) / 2, maskMarginBounds.Top,
						actualMaskSize.Width, actualMaskSize.Height);
				case PictureEditMaskLayoutMode.MiddleLeft:
					return new Rectangle(maskMarginBounds.Left, maskMarginBounds.Top + (maskMarginBounds.Height - actualMaskSize.Height) / 2,
						actualMaskSize.Width, actualMaskSize.Height);
				case PictureEditMaskLayoutMode.MiddleRight:
					return new Rectangle(maskMarginBounds.Right - actualMaskSize.Width, maskMarginBounds.Top + (maskMarginBounds.Height - actualMaskSize.Height) / 2,
						actualMaskSize.Width, actualMaskSize.Height);
				case PictureEditMaskLayoutMode.MiddleCenter:
					return new Rectangle(maskMarginBounds.X + (maskMarginBounds.Width - actualMaskSize.Width) / 2, maskMarginBounds.Top + (maskMarginBounds.Height - actualMaskSize.Height) / 2,
						actualMaskSize.Width, actualMaskSize.Height);
				case PictureEditMaskLayoutMode.BottomLeft:
					return new Rectangle(maskMarginBounds.Left, maskMarginBounds.Bottom - actualMaskSize.Height,
						actualMaskSize.Width, actualMaskSize.Height);
				case PictureEditMaskLayoutMode.BottomRight:
					return new Rectangle(maskMarginBounds.Right - actualMaskSize.Width, maskMarginBounds.Bottom - actualMaskSize.Height,
						actualMaskSize.Width, actualMaskSize.Height);
				case PictureEditMaskLayoutMode.BottomCenter:
					return new Rectangle(maskMarginBounds.X + (maskMarginBounds.Width - actualMaskSize.Width) / 2, maskMarginBounds.Bottom - actualMaskSize.Height,
						actualMaskSize.Width, actualMaskSize.Height);
				case PictureEditMaskLayoutMode.Stretch:
					return maskMarginBounds;
				// Any other mode scales the mask uniformly to fit and centres it: a 50x50 mask in
				// a 200x100 area gives ratio min(4,2)=2, so the result is 100x100 at (50,0).
				default:
					float ratio = Math.Min((float)maskMarginBounds.Width / actualMaskSize.Width, (float)maskMarginBounds.Height / actualMaskSize.Height);
					Size resultSize = new Size((int)(actualMaskSize.Width * ratio), (int)(actualMaskSize.Height * ratio));
					return new Rectangle(maskMarginBounds.X + (maskMarginBounds.Width - resultSize.Width) / 2, maskMarginBounds.Top + (maskMarginBounds.Height - resultSize.Height) / 2,
						resultSize.Width, resultSize.Height);
			}
		}
		/// <summary>
		/// Traces the outline clockwise from the top-left corner, with a 90-degree arc of the given
		/// radius at each corner joined by straight edges.
		/// </summary>
		public static GraphicsPath GetRoundedRectPath(Size size, int radius) {
			GraphicsPath path = new GraphicsPath();
			int diameter = radius * 2;
			path.AddArc(0, 0, diameter, diameter, 180, 90);
			path.AddLine(radius, 0, size.Width - radius - 1, 0);
			path.AddArc(size.Width - diameter - 1, 0, diameter, diameter, 270, 90);
			path.AddLine(size.Width, radius, size.Width, size.Height - radius - 1);
			path.AddArc(size.Width - diameter - 1, size.Height - diameter - 1, diameter, diameter, 0, 90);
			path.AddLine(size.Width - radius - 1, size.Height, radius, size.Height);
			path.AddArc(0, size.Height - diameter - 1, diameter, diameter, 90, 90);
			path.AddLine(0, size.Height - radius - 1, 0, radius);
			return path;
		}
	}
}
