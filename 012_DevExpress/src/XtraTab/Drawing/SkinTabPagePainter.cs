/*
 * Paints a skinned tab header for any header side. The skin element is always drawn in top
 * orientation into a shared buffer bitmap. That buffer is then rotated or flipped and copied into
 * the real bounds. DrawObject calls DrawTab, restores the bounds and cache it changed, then
 * rotates, copies and un-rotates the buffer.
 */
using System.Drawing;
using DevExpress.Utils.Drawing;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.XtraTab.ViewInfo;
namespace DevExpress.XtraTab.Drawing {
	public class SkinTabPagePainter : ObjectPainter {
		public static readonly SkinTabPagePainter Default = new SkinTabPagePainter();
		/// <summary>
		/// Takes the skin's client rectangle for the unrotated element. For each side, every edge
		/// of Bounds is shifted by an offset taken from a different edge of that rectangle. For Top
		/// the rectangle is returned as is.
		/// </summary>
		public override Rectangle GetObjectClientRectangle(ObjectInfoArgs e) {
			SkinTabPageObjectInfo info = e as SkinTabPageObjectInfo;
			Rectangle r = SkinElementPainter.Default.GetObjectClientRectangle(e);
			Rectangle res = r;
			switch(info.HeaderLocation) {
				case TabHeaderLocation.Right:
					res = Rectangle.FromLTRB(e.Bounds.Left + (r.Bottom - e.Bounds.Bottom), e.Bounds.Top + (r.Left - e.Bounds.Left),
						e.Bounds.Right + (e.Bounds.Top - r.Top), e.Bounds.Bottom + (r.Right - e.Bounds.Right));
					break;
				case TabHeaderLocation.Bottom:
					res = Rectangle.FromLTRB(r.X, e.Bounds.Top + (r.Bottom - e.Bounds.Bottom),
					r.Right, e.Bounds.Bottom + (r.Top - e.Bounds.Top));
					break;
				case TabHeaderLocation.Left:
					res = Rectangle.FromLTRB(e.Bounds.Left + (r.Top - e.Bounds.Top), e.Bounds.Top + (r.Right - e.Bounds.Right),
					e.Bounds.Right + (r.Bottom - e.Bounds.Bottom), e.Bounds.Bottom + (r.Left - e.Bounds.Left));
					break;
			}
			return res;
		}
		public override Rectangle CalcBoundsByClientRectangle(ObjectInfoArgs e, Rectangle client) {
			return SkinElementPainter.Default.CalcBoundsByClientRectangle(e, client);
		}
		internal int ScaleHorizontal(SkinTabPageObjectInfo e, int width) {
			// Uses the tab view's own scaling when the info and its page view info exist,
			// otherwise the default DPI factor.
			int? result = e?.PageViewInfo?.ViewInfo.ScaleHorizontal(width);
			if(result == null)
				return ScaleUtils.ScaleHorizontal(width, DpiProvider.Default.DpiScaleFactor);
			else
				return result.Value;
		}
		internal int ScaleVertical(SkinTabPageObjectInfo e, int height) {
			int? result = e?.PageViewInfo?.ViewInfo.ScaleVertical(height);
			if(result == null)
				return ScaleUtils.ScaleVertical(height, DpiProvider.Default.DpiScaleFactor);
			else
				return result.Value;
		}
		protected virtual void DrawTab(ObjectInfoArgs e) {
			SkinTabPageObjectInfo info = e as SkinTabPageObjectInfo;
			Size tabSize = e.Bounds.Size;
			// Side headers are drawn unrotated, so the buffer takes the bounds with width and
			// height swapped; for example, a 30x100 left header becomes a 100x30 buffer.
			if(info.HeaderLocation == TabHeaderLocation.Left || info.HeaderLocation == TabHeaderLocation.Right) {
				tabSize.Width = e.Bounds.Height;
				tabSize.Height = e.Bounds.Width;
			}
			bool isCorrectHorzByRTL = SkinElementPainter.CorrectByRTL && (info.HeaderLocation == TabHeaderLocation.Top || info.HeaderLocation == TabHeaderLocation.Bottom);
			if(isCorrectHorzByRTL) {
				tabSize.Width += ScaleHorizontal(info, 2);
			}
			Bitmap buffer = BitmapRotate.CreateBufferBitmap(tabSize, true);
			if(isCorrectHorzByRTL) {
				// Bounds now address the buffer. They are taller than it by
				// GetPageHeightIncrement, so that much of the element's bottom falls outside the
				// bitmap. Under RTL correction the element starts one scaled pixel in, leaving a
				// margin pixel on each side.
				e.Bounds = new Rectangle(ScaleHorizontal(info, 1), 0, tabSize.Width - ScaleHorizontal(info, 2), tabSize.Height + GetPageHeightIncrement(info));
			}
			else {
				e.Bounds = new Rectangle(0, 0, tabSize.Width, tabSize.Height + GetPageHeightIncrement(info));
			}
			bool oldIsCorrectHorzByRTL = SkinElementPainter.CorrectByRTL;
			// Mirroring stays off while drawing into the buffer, and the static flag is restored
			// even if drawing throws.
			SkinElementPainter.CorrectByRTL = false;
			try {
				BitmapRotate.BufferCache.ScaleDPI = info.Cache?.ScaleDPI;
				ObjectPainter.DrawObject(BitmapRotate.BufferCache, SkinElementPainter.Default, info);
				BitmapRotate.BufferCache.ScaleDPI = null;
			}
			finally {
				SkinElementPainter.CorrectByRTL = oldIsCorrectHorzByRTL;
			}
		}
		protected virtual int GetPageHeightIncrement(SkinTabPageObjectInfo info) {
			return ScaleVertical(info, 1);
		}
		public override void DrawObject(ObjectInfoArgs e) {
			SkinTabPageObjectInfo info = e as SkinTabPageObjectInfo;
			// DrawTab replaces Bounds and may replace Cache, so both are put back before the copy
			// to the real target uses them.
			GraphicsCache oldCache = e.Cache;
			Rectangle oldBounds = e.Bounds;
			try {
				DrawTab(e);
			} finally {
				e.Bounds = oldBounds;
				e.Cache = oldCache;
			}
			// Rotation turns the top-oriented buffer to the header side: left headers turn 270
			// degrees, right ones 90, and bottom ones are flipped vertically.
			RotateFlipType rotateType = RotateFlipType.RotateNoneFlipNone;
			switch(info.HeaderLocation) {
				case TabHeaderLocation.Left:
					rotateType = RotateFlipType.Rotate270FlipNone;
					break;
				case TabHeaderLocation.Right:
					rotateType = RotateFlipType.Rotate90FlipNone;
					break;
				case TabHeaderLocation.Bottom:
					rotateType = RotateFlipType.RotateNoneFlipY;
					break;
			}
			BitmapRotate.RotateBitmap(rotateType);
			// The source rectangle spans the rotated buffer from its origin, with the target's
			// size.
			Rectangle r = new Rectangle(new Point(0, 0), e.Bounds.Size);
			bool isCorrectHorzByRTL = SkinElementPainter.CorrectByRTL && (info.HeaderLocation == TabHeaderLocation.Top || info.HeaderLocation == TabHeaderLocation.Bottom);
			if(isCorrectHorzByRTL) {
				r.Width += ScaleHorizontal(info, 2);
				// The target grows by one scaled pixel on each side to take the buffer's RTL
				// margins.
				e.Bounds = new Rectangle(e.Bounds.X - ScaleHorizontal(info, 1), e.Bounds.Y, e.Bounds.Width + ScaleHorizontal(info, 2), e.Bounds.Height);
			}
			e.Paint.DrawImage(e.Graphics, BitmapRotate.BufferBitmap, e.Bounds, r, true);
			// Undoes the rotation, so the shared buffer returns to its original orientation.
			BitmapRotate.RestoreBitmap(rotateType);
		}
	}
	public class TabPaneSkinTabPagePainter : SkinTabPagePainter {
		protected override int GetPageHeightIncrement(SkinTabPageObjectInfo info) {
			// With a tab pane skin nothing is cut from the element's bottom.
			return HasTabPaneSkin 
				? 0 
				: ScaleVertical(info, 1);
		}
		public bool HasTabPaneSkin { get; set; }
		public static readonly TabPaneSkinTabPagePainter DefaultTabPane = new TabPaneSkinTabPagePainter();
	}
}
