/*
 * Renders and hit-tests editor text with DirectX painting, built on the Uniscribe provider it
 * inherits from. Each measuring and hit-testing override asks the owner for a DirectXPaint and
 * falls back to the base implementation when there is none. Measuring works on the line's display
 * text, so a password mask is measured instead of the real characters. No device context is used:
 * GetHdc returns zero, ReleaseHdc does nothing, and string infos are DirectXStringInfo objects.
 * Block drawing stores the DirectX text layout on each segment so later paints can reuse it.
 */
using System;
using System.Drawing;
using DevExpress.XtraEditors.TextEditController.InputHandler;
using DevExpress.Utils;
using System.Collections.Generic;
using DevExpress.XtraEditors.Rendering;
using System.Security;
using DevExpress.XtraEditors.TextEditController.Rendering.Uniscribe;
using DevExpress.Utils.Drawing;
using DevExpress.LookAndFeel;
using DevExpress.XtraEditors.TextEdit;
using DevExpress.Utils.Colors;
using DevExpress.Utils.Paint;
using DevExpress.Utils.Text;
using DevExpress.Utils.Text.Internal;
using DevExpress.Utils.Text.Internal.Shaping;
using DevExpress.Utils.DPI;
using DevExpress.Utils.DirectXPaint;
namespace DevExpress.XtraEditors.TextEditController.Rendering.DirectX {
	class DirectXTextProvider : UniscribeTextProvider {
		public DirectXTextProvider(ITextEditPropertiesProvider owner) : base(owner) { }
		[SecuritySafeCritical]
		protected internal override BaseStringInfo GetStringInfo(GraphicsCache cache, IntPtr hdc, string text, int width, System.Drawing.Font font, bool isPromptText) {
			// The width, font and prompt flag are not used here. Callers set the font afterwards
			// through SetFontInternal.
			return DirectXStringInfo.Initialize(this, text);
		}
		protected internal override bool ShouldUpdateLine(DocumentLine line) {
			// Every line is reported as needing an update, so UpdateLine runs for each one.
			return true;
		}
		System.Drawing.Font Font { get { return Owner.Font; } }
		ScaleHelper ScaleDpi { get { return Owner.ScaleDPI; } }
		DirectXPaint DirectXPaint { get { return Owner.DirectXPaint; } }
		protected internal override IntPtr GetHdc(GraphicsCache cache) {
			// No HDC is acquired, so ReleaseHdc has nothing to free.
			return IntPtr.Zero;
		}
		protected internal override void ReleaseHdc(GraphicsCache cache, IntPtr hdc) {
		}
		public override System.Drawing.RectangleF[] GetCharRectsCore(DocumentLine line, CharacterRange range, System.Drawing.StringFormat stringFormat) {
			DirectXPaint xPaint = DirectXPaint;
			if(xPaint != null) {
				Rectangle bounds = GetTextMeasureBounds(line);
				// For far-positioned text, the measuring bounds are moved left by their full
				// width. DrawText applies the same shift, so measured and drawn positions agree.
				if(IsFarTextPosition) {
					bounds.X -= bounds.Width;
				}
				return xPaint.GetCharRangeBounds(line.GetDisplayText(), Font, bounds, new StringFormatInfo(stringFormat), range.First, range.Length, GetScaleDpi());
			}
			return base.GetCharRectsCore(line, range, stringFormat);
		}
		public override RectangleF[] GetBlockCharRects(DocumentLine line, StringFormat format, int startBlockIndex, int blockLength, RectangleF bounds, int startIndex, int length) {
			DirectXPaint xPaint = DirectXPaint;
			if(xPaint == null)
				return base.GetBlockCharRects(line, format, startBlockIndex, blockLength, bounds, startIndex, length);
			// Only the block's slice of the display text is measured, so startIndex and length are
			// relative to that slice.
			string text = line.GetDisplayText().Substring(startBlockIndex, blockLength);
			return xPaint.GetCharRangeBounds(text, Font, bounds, new StringFormatInfo(format), startIndex, length, GetScaleDpi());
		}
		public override Point GetBlockCharPosition(DocumentLine line, StringFormat format, int index, bool trailing, int startIndex, int length, RectangleF bounds) {
			DirectXPaint xPaint = DirectXPaint;
			if(xPaint == null) return base.GetBlockCharPosition(line, format, index, trailing, startIndex, length, bounds);
			// A trailing position puts the caret after the character, so it is handled as the next
			// index.
			if(trailing)
				++index;
			string text = line.GetDisplayText().Substring(startIndex, length);
			// Converts to an index within the substring. Example: startIndex 10 and index 12 with
			// trailing set become 13, then 3.
			index -= startIndex;
			RectangleF charBounds;
			int localCharTrailing;
			int x;
			// Past the last character there is no glyph to query, so the last character's bounds
			// are used with the opposite edge: Left when it reports trailing 1, otherwise Right.
			if(index == text.Length) {
				charBounds = xPaint.GetCharBounds(text, Font, bounds, new StringFormatInfo(format), index - 1, GetScaleDpi(), out localCharTrailing);
				x = (int)(localCharTrailing == 1 ? charBounds.Left : charBounds.Right) - 1;
				return CheckPosition(new Point(x, (int)charBounds.Y));
			}
			charBounds = xPaint.GetCharBounds(text, Font, bounds, new StringFormatInfo(format), index, GetScaleDpi(), out localCharTrailing);
			// Inside the text, Right is used when the character reports trailing 1, otherwise
			// Left. Every branch subtracts 1 from x.
			x = (int)(localCharTrailing == 1 ? charBounds.Right : charBounds.Left) - 1;
			return CheckPosition(new Point(x, (int)charBounds.Y));
		}
		public override Point GetCPByCharCore(DocumentLine line, StringFormat format, int cp) {
			DirectXPaint xPaint = DirectXPaint;
			if(xPaint != null) {
				Rectangle bounds = GetTextMeasureBounds(line);
				string text = line.GetDisplayText();
				// Empty text has no character bounds to query, so the position is derived from the
				// bounds alone.
				if(string.IsNullOrEmpty(text)) {
					return GetDefaultCharPosition(bounds);
				}
				int textLen = text.Length;
				// Positions beyond the end are clamped to the end of the text.
				if(cp > textLen) {
					cp = textLen;
				}
				if(IsFarTextPosition) {
					bounds.X -= bounds.Width - 1;
				}
				int charTrailing;
				RectangleF charBounds;
				int x;
				// With a monospace font, x is summed from the widths of "A" and a tab instead of
				// querying each character. Example: the characters a, tab, b with cp 3 give
				// aBounds.X plus the A width, then the tab width, then the A width.
				if(Owner.IsMonospaceFont) {
					RectangleF aBounds = xPaint.GetCharBounds("A", Font, bounds, new StringFormatInfo(format), 0, GetScaleDpi(), out charTrailing);
					RectangleF tabBounds = xPaint.GetCharBounds("\t", Font, bounds, new StringFormatInfo(format), 0, GetScaleDpi(), out charTrailing);
					float xp = aBounds.X;
					for(int i = 0; i < cp; i++) {
						xp += text[i] == '\t' ? tabBounds.Width : aBounds.Width;
					}
					return CheckPosition(new Point((int)xp, (int)aBounds.Y));
				}
				// The end-of-text case takes the last character's bounds with the opposite edge,
				// as in GetBlockCharPosition.
				if(cp == textLen) {
					charBounds = xPaint.GetCharBounds(text, Font, bounds, new StringFormatInfo(format), cp - 1, GetScaleDpi(), out charTrailing);
					x = (int)(charTrailing == 1 ? charBounds.Left : charBounds.Right) - 1;
					return CheckPosition(new Point(x, (int)charBounds.Y));
				}
				else {
					charBounds = xPaint.GetCharBounds(text, Font, bounds, new StringFormatInfo(format), cp, GetScaleDpi(), out charTrailing);
					x = (int)(charTrailing == 1 ? charBounds.Right : charBounds.Left) - 1;
					return CheckPosition(new Point(x, (int)charBounds.Y));
				}
			}
			return base.GetCPByCharCore(line, format, cp);
		}
		public override int GetBlockCharIndex(DocumentLine line, StringFormat format, Point position, bool isMousePosition, int startIndex, int length, RectangleF bounds, out bool trailing) {
			DirectXPaint xPaint = DirectXPaint;
			if(xPaint == null)
				return base.GetBlockCharIndex(line, format, position, isMousePosition, startIndex, length, bounds, out trailing);
			string text = line.GetDisplayText().Substring(startIndex, length);
			int index = xPaint.GetCharIndexByLocation(text, Font, bounds, new StringFormatInfo(format), position, isMousePosition, GetScaleDpi(), false, out trailing);
			// The index within the substring is shifted back by startIndex to give an index in the
			// line.
			return index + startIndex;
		}
		public override int GetCharIndexByPositionCore(DocumentLine line, StringFormat format, Point mp, bool isMousePosition, out bool trailing) {
			DirectXPaint xPaint = DirectXPaint;
			if(xPaint != null) {
				Rectangle bounds = GetTextMeasureBounds(line);
				if(IsFarTextPosition) {
					bounds.X -= bounds.Width;
				}
				else {
					// Only near-positioned text is offset horizontally by TextXPos. Y is always
					// offset by TextYPos.
					mp.X += TextXPos;
				}
				mp.Y += TextYPos;
				return xPaint.GetCharIndexByLocation(line.GetDisplayText(), Font, bounds, new StringFormatInfo(format), 
					new PointF(mp.X, mp.Y), isMousePosition, GetScaleDpi(), true, out trailing);
			}
			return base.GetCharIndexByPositionCore(line, format, mp, isMousePosition, out trailing);
		}
		int GetScaleDpi() {
			var scaleDPI = ScaleDpi;
			// NoScale is passed to the DirectX calls as -1. Any other helper supplies its ScaleDpi
			// value.
			return scaleDPI == ScaleHelper.NoScale ? -1 : scaleDPI.ScaleDpi;
		}
		protected internal override int CheckDocumentTrimming(GraphicsCache cache, List<DocumentLine> lines, Rectangle bounds, System.Drawing.Font font,int maxLineWidth) {
			// No trimming is done: the maximum line width is returned unchanged.
			return maxLineWidth;
		}
		protected override void DrawBlockPart(GraphicsCache cache, IntPtr hdc, Segment segment, Color foreColor, StringFormatInfo format, Rectangle bounds, Rectangle clipBounds, string text, UserLookAndFeel lookAndFeel) {
			DirectXPaint dxPaint = cache.Paint as DirectXPaint;
			// When the cache does not paint through DirectX, block parts are drawn by the base
			// Uniscribe code.
			if(dxPaint == null) {
				base.DrawBlockPart(cache, hdc, segment, foreColor, format, bounds, clipBounds, text, lookAndFeel);
				return;
			}
			// The clip is saved and set only when clipBounds narrows the block horizontally, and
			// it is restored right after drawing.
			if(clipBounds.Right < bounds.Right || clipBounds.X > bounds.X) {
				GraphicsClipState state = cache.SaveAndSetClip(clipBounds, true);
				DrawBlockPartCore(cache, dxPaint, segment, foreColor, format, bounds, clipBounds, text, lookAndFeel);
				cache.RestoreClipRelease(state);
			}
			else {
				DrawBlockPartCore(cache, dxPaint, segment, foreColor, format, bounds, clipBounds, text, lookAndFeel);
			}
		}
		protected void DrawBlockPartCore(GraphicsCache cache, DirectXPaint dxPaint, Segment segment, Color foreColor, StringFormatInfo format,Rectangle bounds, Rectangle clipBounds, string text, UserLookAndFeel lookAndFeel) {
			foreColor = DXSkinColorHelper.GetDXSkinColor(foreColor, lookAndFeel);
			// A segment that has been drawn before reuses its stored DirectX layout instead of
			// laying the text out again.
			if(segment.DxDrawInfo != null) {
					dxPaint.DrawText(segment.DxDrawInfo, text, bounds, bounds.Width, format, foreColor);
					return;
			}
			using(SafeForcedXPaintDpiChange.Create(cache)) {
				dxPaint.DrawText(text, Font, bounds, bounds.Width, format, foreColor);
			}
			// The layout just drawn is read back, tagged with the skin-adjusted colour and stored
			// on the segment. If it is null, the segment stores null and the next paint lays the
			// text out again.
			DirectXTextDrawInfo drawInfo = dxPaint.LastDrawnText;
			if(drawInfo != null)
				drawInfo.ForeColor = foreColor;
			segment.DxDrawInfo = drawInfo;
		}
		public override void DrawText(GraphicsCache cache, IntPtr hdc, DocumentLine line, System.Drawing.Rectangle bounds, Color foreColor, StringFormat format) {
			if(IsFarTextPosition) {
				bounds.X -= bounds.Width;
			}
			// The shifted bounds serve as both the destination and the clip, so
			// DirectXStringInfo.Draw sets no extra clip.
			DrawTextCore(cache, line.GetDisplayText(), bounds, bounds, Font, foreColor, format, line.IsPromptText);
		}
		protected internal override void DrawBitmapCore(GraphicsCache cache, IntPtr hdc, Bitmap bmp, RectangleF destRect, RectangleF srcRect) {
			cache.DrawImage(bmp, destRect, srcRect, GraphicsUnit.Pixel);
		}
		protected internal override void FillRectangleCore(GraphicsCache cache, IntPtr hdc, Color color, RectangleF rect, int cornerRadius)
		{
			// The colour goes through the skin colour helper first. A radius of zero or less fills
			// a square-cornered rectangle.
			color = DXSkinColorHelper.GetDXSkinColor(color, Owner.LookAndFeel);
			if (cornerRadius <= 0)
			{
				cache.FillRectangle(color, rect);
			}
			else
			{
				cache.FillRoundedRectangle(color, Rectangle.Round(rect), new CornerRadius(cornerRadius));
			}
		}
		protected internal override void DrawRectangleCore(GraphicsCache cache, IntPtr hdc, Color color, int width, RectangleF rect, int cornerRadius)
		{
			// The same skin colour mapping and corner rule as the fill apply here, with the
			// rectangle rounded to whole pixels.
			color = DXSkinColorHelper.GetDXSkinColor(color, Owner.LookAndFeel);
			if (cornerRadius <= 0)
			{
				cache.DrawRectangle(Rectangle.Round(rect), color, width);
			}
			else
			{
				cache.DrawRoundedRectangle(color, width, Rectangle.Round(rect), new CornerRadius(cornerRadius));
			}
		}
		protected internal override void DrawBlockTextCore(GraphicsCache cache, IntPtr hdc, string text, System.Drawing.Font font, System.Drawing.Rectangle bounds, Color foreColor, StringFormat format) {
			// A null font falls back to the owner's font. Disposing the string info after drawing
			// clears its provider reference.
			if(font == null)
				font = Owner.Font;
			using(BaseStringInfo info = GetStringInfo(cache, IntPtr.Zero, text, -1, font, false)) {
				info.SetFontInternal(font);
				info.Draw(cache, IntPtr.Zero, bounds, bounds, foreColor, format);
			}
		}
		void DrawTextCore(GraphicsCache cache, string text, System.Drawing.Rectangle bounds, System.Drawing.Rectangle clipBounds, System.Drawing.Font font, Color foreColor, System.Drawing.StringFormat format, bool isPromptText) {
			using(BaseStringInfo info = GetStringInfo(cache, IntPtr.Zero, text, -1, font, isPromptText)) {
				info.SetFontInternal(font);
				info.Draw(cache, IntPtr.Zero, bounds, clipBounds, foreColor, format);
			}
		}
		public override void SetClip(GraphicsCache cache, RectangleF bounds) {
			// The bounds are rounded to whole pixels before being set as the clip.
			cache.ClipInfo.SetClip(Rectangle.Round(bounds));
		}
		public override void SetClipRegion(GraphicsCache cache, List<RectangleF> rects) {
			DirectXPaint xPaint = DirectXPaint;
			if(xPaint == null) {
				base.SetClipRegion(cache, rects);
				return;
			}
			// Each rectangle is added to one DirectX path, which becomes the clip. The path is
			// disposed only after SetPathClip has been called.
			DirectXPath path = (DirectXPath)((XPaint)xPaint).CreateDxPath();
			for(int i = 0; i < rects.Count; i++) {
				path.AddRectangle(rects[i]);
			}
			xPaint.SetPathClip(path, false);
			path.Dispose();
		}
	}
}
