/*
 * Paints text editors: background, text-box area, border, focus rectangle, context image and
 * display text. Most steps first offer the work to OwnerEdit through a Process… call, and fall
 * back to base or local drawing when that call returns false. Text drawing picks one route:
 * incremental-search highlighting, text on glass, a value-change animation, HTML layout cached on
 * the view info as StringInfo, an advanced-mode text painter, or plain appearance drawing. Context
 * images can cross-fade, either during an image-change animation or through a grid format-rule
 * animation. TextTransparentHelper keeps a text box and a background-bitmap callback, and
 * invalidates the text box when it sees certain window messages.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Windows.Forms;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.Utils.Menu;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Native;
using DevExpress.LookAndFeel;
using DevExpress.Utils.Colorizer;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Drawing.Animation;
using DevExpress.Utils.Gesture;
using DevExpress.Utils.Text;
using DevExpress.Utils.Location;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.Utils.Svg;

namespace DevExpress.XtraEditors.Drawing {
	public class TextEditPainter : BaseEditPainter {
		/// <summary>
		/// An owner edit can take over the whole area. Otherwise the border rectangle is filled
		/// with the back brush when FillBackground is set, and the strips around the mask box are
		/// then filled.
		/// </summary>
		protected virtual void DrawTextBoxArea(ControlGraphicsInfoArgs info) {
			TextEditViewInfo vi = info.ViewInfo as TextEditViewInfo;
			if(vi.OwnerEdit != null && vi.OwnerEdit.ProcessDrawTextBoxArea(info)) return;
			if(vi.FillBackground) info.Cache.Paint.FillRectangle(info.Graphics, vi.PaintAppearance.GetBackBrush(info.Cache), vi.BorderRect);
			DrawEmptyArea(info, vi.MaskBoxRect);
		}
		protected override bool ProcessDrawBackground(ControlGraphicsInfoArgs info) {
			TextEditViewInfo vi = (TextEditViewInfo)info.ViewInfo;
			return vi.OwnerEdit != null && vi.OwnerEdit.ProcessDrawBackground(info);
		}
		protected override void DrawBackgroundCore(ControlGraphicsInfoArgs info) {
			TextEditViewInfo vi = info.ViewInfo as TextEditViewInfo;
			if(vi == null || !vi.RequestUseAdvancedMode()) {
				base.DrawBackgroundCore(info);
				return;
			}
			// In advanced mode, a standalone editor or one showing an error icon uses the skin
			// background element when DrawBackgroundSkinElement is set. Every other case falls
			// through to the base background.
			if(vi.OwnerEdit == null || !vi.ErrorIconBounds.IsEmpty) {
				if(vi.DrawBackgroundSkinElement) {
					vi.BackgroundPainter.Draw(info.Cache, info.ViewInfo.BorderRect);
				}
				else
					base.DrawBackgroundCore(info);
				return;
			}
			base.DrawBackgroundCore(info);
		}
		/// <summary>
		/// Fills up to four strips of ContentRect that the mask box does not cover: above, below,
		/// left and right. For example, ContentRect (0,0,100,20) with mask (4,2,90,16) gives a top
		/// strip of height 2, a bottom strip at y 18 of height 2, a left strip of width 4, and a
		/// right strip at x 94 of width 6.
		/// </summary>
		protected virtual void DrawEmptyArea(ControlGraphicsInfoArgs info, Rectangle maskBoxRect) {
			TextEditViewInfo vi = info.ViewInfo as TextEditViewInfo;
			// There is nothing to fill when the mask box covers the content exactly or is empty.
			if(!vi.FillBackground || maskBoxRect == vi.ContentRect || maskBoxRect.IsEmpty) return;
			Brush brush = vi.PaintAppearance.GetBackBrush(info.Cache, vi.Bounds);
			Rectangle emptyBounds = vi.ContentRect;
			// The top and bottom strips span the full content width, while the left and right
			// strips span its full height.
			emptyBounds.Height = maskBoxRect.Y - vi.ContentRect.Y;
			if(emptyBounds.Height > 0) info.Paint.FillRectangle(info.Graphics, brush, emptyBounds);
			emptyBounds.Y = maskBoxRect.Bottom;
			emptyBounds.Height = vi.ContentRect.Bottom - maskBoxRect.Bottom;
			if(emptyBounds.Height > 0) info.Paint.FillRectangle(info.Graphics, brush, emptyBounds);
			emptyBounds = vi.ContentRect;
			emptyBounds.Width = maskBoxRect.X - vi.ContentRect.X;
			if(emptyBounds.Width > 0) info.Paint.FillRectangle(info.Graphics, brush, emptyBounds);
			emptyBounds = vi.ContentRect;
			emptyBounds.X = maskBoxRect.Right;
			emptyBounds.Width = vi.ContentRect.Right - maskBoxRect.Right;
			if(emptyBounds.Width > 0) info.Paint.FillRectangle(info.Graphics, brush, emptyBounds);
		}
		protected override void DrawContent(ControlGraphicsInfoArgs info) {
			TextEditViewInfo vi = info.ViewInfo as TextEditViewInfo;
			// When content drawing is off, only the text-box area (plus the context image while
			// focused) is drawn. The method goes on to base content and text only if the owner
			// asks for text-box content.
			if(!vi.AllowDrawContent) {
				DrawTextBoxArea(info);
				if (vi.DrawFocusRect) DrawContextImage(info);
				if (vi.OwnerEdit == null || !vi.OwnerEdit.ShouldDrawTextBoxContent) return;
			}
			base.DrawContent(info);
			// The AllowDrawContent check keeps the context image from being drawn a second time
			// after the branch above.
			if(vi.AllowDrawContent && vi.DrawFocusRect) DrawContextImage(info);
			if(vi.OwnerEdit == null || !vi.OwnerEdit.ProcessDrawText(info)) DrawText(info);
		}
		protected override void DrawBorder(ControlGraphicsInfoArgs info) {
			TextEditViewInfo vi = info.ViewInfo as TextEditViewInfo;
			// A standalone editor in advanced mode draws no border here.
			if(vi.OwnerEdit == null && vi.RequestUseAdvancedMode()) return;
			if(vi.OwnerEdit != null && vi.OwnerEdit.ProcessDrawBorder(info)) return;
			base.DrawBorder(info);
		}
		protected override void DrawFocusRectCore(ControlGraphicsInfoArgs info) {
			TextEditViewInfo vi = info.ViewInfo as TextEditViewInfo;
			if(vi.OwnerEdit != null) {
				if(vi.OwnerEdit.ProcessDrawFocusRect(info)) return;
			}
			base.DrawFocusRectCore(info);
		}
		/// <summary>
		/// The context image goes on top of the focus rectangle. DrawContextImageCore skips it when
		/// DrawFocusRect is set, because DrawContent already draws it in that case.
		/// </summary>
		protected override void DrawFocusRect(ControlGraphicsInfoArgs info) {
			base.DrawFocusRect(info);
			DrawContextImageCore(info);
		}
		protected override void DrawContextImageCore(ControlGraphicsInfoArgs info) {
			TextEditViewInfo vi = info.ViewInfo as TextEditViewInfo;
			if(vi == null || vi.DrawFocusRect) return;
			DrawContextImage(info);
		}
		/// <summary>
		/// Picks one way to draw, in this order: image-change animation, grid in-place drawing,
		/// glyph skinning tinted with the fore color, then a plain draw. The image is placed in
		/// ContextImageBounds deflated by ContextImagePadding.
		/// </summary>
		protected virtual void DrawContextImage(ControlGraphicsInfoArgs info) {
			TextEditViewInfo vi = info.ViewInfo as TextEditViewInfo;
			if(vi.ContextImageBounds.IsEmpty) return;
			Rectangle imageRect = DevExpress.Skins.RectangleHelper.Deflate(vi.ContextImageBounds, vi.ContextImagePadding);
			if(vi.Item.IsInImageChangingAnimation) {
				DrawAnimatedContextImage(info.Cache, vi, imageRect);
				return;
			}
			if (vi.InplaceType == InplaceType.Grid) {
				DrawContextGridImage(info, vi, imageRect);
				return;
			}
			if(vi.Item.GetAllowGlyphSkinning()) {
				ImageAttributes attributes = ImageColorizer.GetColoredAttributes(vi.Appearance.GetForeColor());
				info.Cache.Paint.DrawImage(info.Graphics, vi.ContextImage, imageRect, new Rectangle(Point.Empty, vi.ContextImage.Size), attributes);
				return;
			}
			info.Cache.Paint.DrawImage(info.Graphics, vi.ContextImage, imageRect);
		}
		/// <summary>
		/// A container with an image yields that image, tinted with the grid-row SVG palette for
		/// the current state and scaled by the cache's scale factor. Without one, the repository
		/// item's ContextImageOptions are used, unless useReporitoryItem is false; the previous
		/// image is fetched that way so that it never falls back.
		/// </summary>
		Image GetContextGridImage(ISkinProvider skinProvider, TextEditViewInfo vi, TextEditViewInfoContextImageContainer contextImage, Rectangle bounds, bool useReporitoryItem = true) {
			Image result = null;
			string state = GetStateForContextGridImage(vi);
			if(contextImage != null && contextImage.HasImage) {
				result = contextImage.GetImage(SvgPaletteHelper.GetElementSvgPalette(skinProvider, state, SkinProductId.Grid, GridSkins.SkinGridRow), vi.GInfo.Cache.ScaleFactor);
			}
			else {
				if (!useReporitoryItem) return null;
				result = vi.Item.ContextImageOptions.GetImage(Size.Empty, true, SvgPaletteHelper.GetElementSvgPalette(skinProvider, state, SkinProductId.Grid, GridSkins.SkinGridRow));
			}
			return result;
		}
		/// <summary>
		/// A selected cell in a focused grid maps to "Selected". Any other Selected state maps to
		/// "Normal". Every remaining state keeps its own name.
		/// </summary>
		static string GetStateForContextGridImage(TextEditViewInfo vi) {
			string result = string.Empty;
			if (vi.IsCellSelected && vi.IsGridFocused)
				return ObjectState.Selected.ToString();
			if (vi.State == ObjectState.Selected)
				return ObjectState.Normal.ToString();
			return vi.State.ToString();
		}
		/// <summary>
		/// The animation is taken from the current container, or from the previous image when the
		/// current container has no image. With no live animation, the current image is drawn at
		/// full opacity. Otherwise the previous and then the current image are drawn, each at the
		/// opacity GetImageOpacity returns, and an opacity of -1 skips that image.
		/// </summary>
		void DrawContextGridImage(ControlGraphicsInfoArgs info, TextEditViewInfo vi, Rectangle bounds) {
			ISkinProvider skinProvider = GetRealLookAndFeelForSvgPalette(vi);
			FormatRuleAnimationInfo animation = vi.ContextImageContainer == null ? null : vi.ContextImageContainer.AnimationInfo;
			if(animation == null && (vi.ContextImageContainer == null || !vi.ContextImageContainer.HasImage) && vi.previousContextImage != null) animation = vi.previousContextImage.AnimationInfo;
			Image curImg = GetContextGridImage(skinProvider, vi, vi.ContextImageContainer, bounds);
			if (curImg == null && animation == null) return;
			ColorMatrix currentColorMatrix = null;
			if(animation == null || animation.IsDisposed) {
				if(curImg == null) return;
				currentColorMatrix = GetAnimatedColorMatrix(vi.Item.GetAllowGlyphSkinning(), vi.PaintAppearance.GetForeColor(), 1.0f);
				info.Cache.Paint.DrawImageWithColorMatrix(info.Graphics, curImg, bounds, new Rectangle(Point.Empty, curImg.Size), currentColorMatrix);
				return;
			}
			Image prevImg = GetContextGridImage(skinProvider, vi, vi.previousContextImage, bounds, false);
			float opacity = animation.GetImageOpacity(curImg, prevImg, true);
			if(opacity != -1f && prevImg != null) {
				currentColorMatrix = GetAnimatedColorMatrix(vi.Item.GetAllowGlyphSkinning(), vi.PaintAppearance.GetForeColor(), opacity);
				info.Cache.Paint.DrawImageWithColorMatrix(info.Graphics, prevImg, bounds, new Rectangle(Point.Empty, prevImg.Size), currentColorMatrix);
			}
			opacity = animation.GetImageOpacity(curImg, prevImg, false);
			if(opacity != -1f && curImg != null) {
				currentColorMatrix = GetAnimatedColorMatrix(vi.Item.GetAllowGlyphSkinning(), vi.PaintAppearance.GetForeColor(), opacity);
				info.Cache.Paint.DrawImageWithColorMatrix(info.Graphics, curImg, bounds, new Rectangle(Point.Empty, curImg.Size), currentColorMatrix);
			}
		}
		ISkinProvider GetRealLookAndFeelForSvgPalette(TextEditViewInfo vi) {
			return vi.GetRealLookAndFeelForSvgPalette();
		}
		/// <summary>
		/// The previous image fades out over the first half of the frame range, and the current
		/// image fades in over the second half. At frame 0.25, prevOpacity is 0.5. At frame 0.75,
		/// prevOpacity is 0 and currOpacity is 0.5. At frame 1, currOpacity is 1.
		/// </summary>
		protected virtual void DrawAnimatedContextImage(GraphicsCache cache, TextEditViewInfo vi, Rectangle r) {
			bool allowGlyphSkinning = vi.Item.GetAllowGlyphSkinning();
			Color foreColor = vi.Appearance.GetForeColor();
			float frame = vi.Item.ImageChangingAnimationProvider.CurrentFrame;
			float prevOpacity = Math.Max(0.0f, 1.0f - frame * 2.0f);
			float currOpacity = Math.Min(1.0f, frame * 2.0f - 1.0f);
			Image prev = vi.Item.GetPrevContextImage();
			if(prev != null) {
				ColorMatrix attributes = GetAnimatedColorMatrix(allowGlyphSkinning, foreColor, prevOpacity);
				cache.Paint.DrawImageWithColorMatrix(cache.Graphics, prev, r, new Rectangle(Point.Empty, prev.Size), attributes);
			}
			if(vi.ContextImage != null) {
				ColorMatrix attributes = GetAnimatedColorMatrix(allowGlyphSkinning, foreColor, currOpacity);
				cache.Paint.DrawImageWithColorMatrix(cache.Graphics, vi.ContextImage, r, new Rectangle(Point.Empty, vi.ContextImage.Size), attributes);
			}
		}
		/// <summary>
		/// With glyph skinning, the image is tinted with the fore color at alpha 255*opacity,
		/// truncated, so opacity 0.5 gives 127. Otherwise only the opacity is applied.
		/// </summary>
		protected internal ColorMatrix GetAnimatedColorMatrix(bool allowGlyphSkinning, Color foreColor, float opacity) {
			if(allowGlyphSkinning) return ImageColorizer.GetColorMatrix(foreColor, (int)(255 * opacity));
			return ImageColorizer.GetOpacityColorMatrix(opacity);
		}
		internal bool IsTextMatch(TextEditViewInfo viewInfo, out int containsIndex, out int matchedLength) {
			return IsTextMatch(viewInfo.DisplayText, viewInfo.MatchedString,
				viewInfo.MatchedStringUseContains, viewInfo.MatchedStringAllowPartial,
				out containsIndex, out matchedLength
				);
		}
		/// <summary>
		/// Tries, in order: exact equality, a case-insensitive prefix, then (if allowed) a
		/// current-culture, case-insensitive contains. With allowPartial, the search text is then
		/// cut one character at a time and both tests are repeated. matchedLength reports how many
		/// leading characters of matchedText matched. For example, text "Apple" with "Apz" and only
		/// partial matching allowed fails at 3 characters, then matches "Ap" as a prefix and
		/// returns true with matchedLength 2. matchedText must not be null, because its Length is
		/// read first.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static bool IsTextMatch(string sourceText, string matchedText, bool allowContains, bool allowPartial, out int containsIndex, out int matchedLength) {
			containsIndex = 0;
			string text = sourceText;
			string toFind = matchedText;
			matchedLength = toFind.Length;
			if(text == toFind) return true;
			if(BaseEdit.StringStartsWidth(text, toFind, true)) return true;
			if(allowContains) {
				containsIndex = text.IndexOf(toFind, System.StringComparison.CurrentCultureIgnoreCase);
				if(containsIndex > -1) return true;
			}
			if(allowPartial) {
				while(matchedLength > 0) {
					toFind = toFind.Substring(0, matchedLength);
					if(BaseEdit.StringStartsWidth(text, toFind, true)) return true;
					if(allowContains) {
						containsIndex = text.IndexOf(toFind, System.StringComparison.CurrentCultureIgnoreCase);
						if(containsIndex > -1) return true;
					}
					matchedLength--;
				}
			}
			// On failure, containsIndex is -1. matchedLength is 0 after a partial search, or the
			// full length when none was allowed.
			containsIndex = -1;
			return false;
		}
		protected virtual bool CheckAllowDrawMatchedText(TextEditViewInfo textInfo, string displayText) {
			// HTML-enabled text that contains "<" is never highlighted.
			if (textInfo.AllowHtmlString && displayText.Contains("<")) return false;
			return true;
		}
		internal bool CheckDrawMatchedText(ControlGraphicsInfoArgs info, Rectangle r, string displayText) {
			TextEditViewInfo textInfo = info.ViewInfo as TextEditViewInfo;
			// Precomputed MatchedRanges take precedence over string matching. Returning true tells
			// DrawTextCore that the text has been drawn and nothing else should be drawn.
			if(textInfo.HasMatchedString && CheckAllowDrawMatchedText(textInfo, displayText)) {
				if(textInfo.MatchedRanges != null) {
					DrawMatchedRanges(info, displayText);
					return true;
				}
				string text = textInfo.MatchedString;
				int containsIndex, matchedLength;
				if(IsTextMatch(textInfo, out containsIndex, out matchedLength)) {
					text = text.Substring(0, matchedLength);
					// Outside contains mode, -1 is passed as the index whatever IsTextMatch
					// reported.
					if(!textInfo.MatchedStringUseContains) containsIndex = -1;
					DrawMatchedString(info, r, displayText, text, textInfo.PaintAppearance, textInfo.IsInvertIncrementalSearchString, containsIndex);
					return true;
				}
			}
			return false;
		}
		protected virtual void DrawMatchedRanges(ControlGraphicsInfoArgs info, string displayText) {
			TextEditViewInfo textInfo = info.ViewInfo as TextEditViewInfo;
			AppearanceDefault highlightSearchApp = LookAndFeelHelper.GetHighlightSearchAppearance(textInfo.LookAndFeel, !textInfo.UseHighlightSearchAppearance);
			info.Cache.Paint.DrawMultiColorString(info.Cache, textInfo.MaskBoxRect, displayText, textInfo.MatchedRanges,
			  textInfo.PaintAppearance, textInfo.PaintAppearance.GetTextOptions().GetStringFormat(info.ViewInfo.DefaultTextOptions),
			  highlightSearchApp.ForeColor, highlightSearchApp.BackColor, textInfo.IsInvertIncrementalSearchString);
		}
		protected virtual void DrawText(ControlGraphicsInfoArgs info) {
			TextEditViewInfo vi = info.ViewInfo as TextEditViewInfo;
			string displayTextToDrawText = vi.DisplayText;
			DrawTextCore(info, vi, displayTextToDrawText);
		}
		internal virtual void DrawTextCore(ControlGraphicsInfoArgs info, TextEditViewInfo vi, string displayTextToDrawText) {
			DrawTextCore(info, vi, vi.MaskBoxRect, displayTextToDrawText, null);
		}
		internal virtual void DrawTextCore(ControlGraphicsInfoArgs info, TextEditViewInfo vi, Rectangle r, string displayText, Color foreColor) {
			// Wraps DrawString in a lambda that carries the fixed foreColor. The overload above
			// passes a null action, so DrawString falls back to the appearance's ForeColor.
			DrawTextCore(info, vi, r, displayText, (ControlGraphicsInfoArgs inf, Rectangle rect, string text, AppearanceObject app) => {
				DrawString(inf, rect, text, app, foreColor);
			});
		}
		void DrawTextCore(ControlGraphicsInfoArgs info, TextEditViewInfo vi, Rectangle r, string text, Action<ControlGraphicsInfoArgs, Rectangle, string, AppearanceObject> action) {
			// The checks run in a fixed order, and the first one that applies ends the method:
			// text drawing disabled or empty bounds, incremental-search highlighting,
			// field-binding text being shown, glass drawing, value-change animation. Only after
			// these does the actual string drawing run.
			if(!vi.AllowDrawText || r.IsEmpty) return;
			if(vi.IsSupportIncrementalSearch && CheckDrawMatchedText(info, r, text)) return;
			if(BaseEditViewInfo.ShowFieldBindings && vi.GetDataBindingText() != "") return;
			if (info.IsDrawOnGlass && NativeVista.IsVista) {
				ObjectPainter.DrawTextOnGlass(info.Graphics, vi.PaintAppearance, text, r, vi.PaintAppearance.GetStringFormat());
				return;
			}
			if (vi.InValueChangeAnimation) {
				TextEditValueAnimationInfo animation = (TextEditValueAnimationInfo)vi.GetValueChangeAnimation();
				animation.Draw(info.Cache, info, r);
				return;
			}
			if (action == null)
				DrawString(info, r, text, vi.PaintAppearance);
			else
				action(info, r, text, vi.PaintAppearance);
		}
		protected virtual void DrawString(ControlGraphicsInfoArgs info, Rectangle bounds, string text, AppearanceObject appearance) {
			DrawString(info, bounds, text, appearance, appearance.ForeColor);
		}
		protected virtual StringCalculateArgs CreateStringCalculateArgs(GraphicsCache cache, AppearanceObject appearance, TextEditViewInfo vi, string text, Rectangle bounds) {
			StringCalculateArgs result = new StringCalculateArgs(cache, appearance, vi.GetDefaultTextOptionsForHtmlText(), text, bounds, vi.GetHtmlContext());
			// Any trimming setting turns off partially visible rows. Heights are rounded, and
			// links take the view info's LinkColor.
			if(appearance.TextOptions.Trimming > DevExpress.Utils.Trimming.None) result.AllowPartiallyVisibleRows = false;
			result.RoundTextHeight = true;
			result.HyperlinkColor = vi.LinkColor;
			return result;
		}
		/// <summary>
		/// Returns null when HTML is off, so DrawString falls back to plain drawing. The layout is
		/// cached on the view info as StringInfo. The text size is recalculated when the text
		/// changed or the cached height is 0. The layout is rebuilt when the text, the bounds
		/// height or the bounds width changed; otherwise it is only moved to the new location.
		/// </summary>
		protected StringInfo CheckPrepareHtmlString(ControlGraphicsInfoArgs info, AppearanceObject appearance, Rectangle bounds, string text, Color foreColor) {
			TextEditViewInfo vi = (TextEditViewInfo)info.ViewInfo;
			if(!vi.AllowHtmlString) return null;
			bool isInfoCalculated = vi.StringInfo == null || vi.StringInfo.SourceString != text;
			if(isInfoCalculated || vi.HtmlTextSizeCore.Height == 0) {
				vi.RecalcHtmlTextSize(info.Cache, bounds, text);
			}
			if(vi.StringInfo == null || vi.StringInfo.SourceString != text || 
				vi.HtmlTextBoundsWithoutImages.Height != bounds.Height || 
				vi.StringInfo.OriginalBounds.Width != bounds.Width) {
				// When the HTML text is taller than the bounds, they grow evenly up to the client
				// height. For example, bounds height 16, text height 24 and client height 20 give
				// (20-16)/2 = 2 on each side, so the new height is 20.
				if(vi.HtmlTextSizeCore.Height > bounds.Height) {
					bounds.Inflate(0, (Math.Min(vi.ClientRect.Height, vi.HtmlTextSizeCore.Height) - bounds.Height) / 2);
				}
				StringCalculateArgs args = CreateStringCalculateArgs(info.Cache, appearance, vi, text, bounds);
				vi.StringInfo = StringPainter.Default.Calculate(args);
			} else {
				vi.StringInfo.SetLocation(bounds.Location);
			}
			// Colors are refreshed only when a subclass forces it or the view info flags them, and
			// the dirty flag is then cleared.
			if(ShouldUpdateStringInfoAppearanceColors || vi.ShouldUpdateStringInfoColors) {
				vi.StringInfo.UpdateAppearanceColors(foreColor, appearance.BackColor, appearance.BackColor2);
				vi.IsStringInfoColorsDirty = false;
			}
			vi.StringInfo.AutoCorrectForeColor = vi.GetAutoCorrectForeColor() ? DefaultBoolean.True : DefaultBoolean.False;
			vi.StringInfo.UseHighlightTextColorForDXSkinColors = ShouldUseHighlightedDXSkinColor(vi);
			// Match info is reset on every call, including when a cached layout is reused.
			StringPainter.Default.ResetMatchInfo(vi.StringInfo);
			return vi.StringInfo;
		}
		protected virtual bool ShouldUseHighlightedDXSkinColor(TextEditViewInfo vi) {
			// Highlighted-text colors apply only to a selected cell in a focused grid whose skin
			// has an SVG palette for the selected grid row.
			return vi.InplaceType == InplaceType.Grid && vi.IsCellSelected && 
				vi.IsGridFocused && SvgPaletteHelper.HasSvgPalette(vi.LookAndFeel, ObjectState.Selected.ToString(), SkinProductId.Grid, GridSkins.SkinGridRow);
		}
		internal protected virtual void DrawString(ControlGraphicsInfoArgs info, Rectangle bounds, string text, AppearanceObject appearance, Color foreColor) {
			// Nothing is drawn for bounds narrower or shorter than 1 pixel, or for null or empty
			// text.
			if(bounds.Width < 1 || bounds.Height < 1 || string.IsNullOrEmpty(text)) return;
			if(info.IsDrawOnGlass && NativeVista.IsVista) {
				ObjectPainter.DrawTextOnGlass(info.Graphics, appearance, text, bounds);
				return;
			}
			TextEditViewInfo vi = (TextEditViewInfo)info.ViewInfo;
			StringFormatInfo sfi;
			if(vi.AllowHtmlString) {
				StringInfo stringInfo = CheckPrepareHtmlString(info, appearance, bounds, text, foreColor);
				if(stringInfo != null) {
					StringPainter.Default.DrawString(info.Cache, stringInfo);
					return;
				}
			}
			// Contrast correction adjusts the fore color against BackColor. It runs only on the
			// non-HTML routes; the HTML layout gets the AutoCorrectForeColor flag instead.
			if(vi.GetAutoCorrectForeColor()) foreColor = ContrastColor.CalcDefaultForeColor(appearance.BackColor, foreColor);
			if(vi.QueryUseAdvancedMode()) {
				// The text painter is given the text, draws, and then releases its font provider,
				// in this order.
				vi.TextPainter.SetText(text);
				vi.TextPainter.Draw(info.Cache, appearance, foreColor, bounds);
				vi.TextPainter.ReleaseFontProvider();
				return;
			}
			sfi = appearance.GetTextOptions().GetStringFormatInfo(vi.DefaultTextOptions);
			appearance.DrawString(info.Cache, text, bounds, foreColor, sfi);
		}
		/// <summary>
		/// False here; a subclass can return true to refresh the HTML layout's colors on every
		/// draw.
		/// </summary>
		protected virtual bool ShouldUpdateStringInfoAppearanceColors { get { return false; } }
		protected virtual void DrawMatchedString(ControlGraphicsInfoArgs info, Rectangle bounds, string text, string matchedText, AppearanceObject appearance, bool invert, int containsIndex) {
			TextEditViewInfo textInfo = info.ViewInfo as TextEditViewInfo;
			// Matched text longer than the display text is clipped to the whole display text.
			if(matchedText.Length > text.Length) matchedText = text;
			AppearanceDefault highlightSearchApp = LookAndFeelHelper.GetHighlightSearchAppearance(textInfo.LookAndFeel, !textInfo.UseHighlightSearchAppearance);
			info.Cache.Paint.DrawMultiColorString(info.Cache, bounds, text, matchedText,
			  appearance, appearance.GetTextOptions().GetStringFormat(info.ViewInfo.DefaultTextOptions),
			  highlightSearchApp.ForeColor, highlightSearchApp.BackColor, invert, containsIndex);
		}
	}
	public partial class TextTransparentHelper : IDisposable {
		/// <summary>
		/// Supplies the background bitmap on demand; it is read only through GetTextBoxBackground.
		/// </summary>
		Func<Bitmap> getBackground;
		Control textbox;
		public TextTransparentHelper(Func<Bitmap> getBackground, Control textbox) { 
			this.textbox = textbox;
			this.getBackground = getBackground;
		}
		IntPtr lastbrush = IntPtr.Zero; 
		/// <summary>
		/// The finalizer and Dispose both run the same release: references are dropped and the
		/// brush is destroyed, whatever the value of disposing.
		/// </summary>
		~TextTransparentHelper() { Dispose(false); }
		public void Dispose() {
			Dispose(true);
			GC.SuppressFinalize(this);
		}
		protected virtual void Dispose(bool disposing) {
			textbox = null;
			getBackground = null;
			DestroyBrush();
		}
		/// <summary>
		/// Destroys the brush, then invalidates the text box so that it repaints.
		/// </summary>
		void ResetBrush()
		{
			DestroyBrush();
			InvalidateContent(textbox);
		}
		/// <summary>
		/// Becomes false after Dispose. After that, both message hooks return false and
		/// GetTextBoxBackground returns null.
		/// </summary>
		public bool IsActive { get { return textbox != null; } }
		internal Bitmap GetTextBoxBackground() {
			if(!IsActive) return null;
			if(getBackground == null) return null;
			return getBackground();
		}
		/// <summary>
		/// One message is handed to OnWmCtlColorEdit, and its result is returned. Another resets
		/// the brush and invalidates the text box, but still returns false so the parent handles it
		/// as usual.
		/// </summary>
		internal bool ProcessParentWndProc(Control parent, ref Message m) {
			if(!IsActive) return false;
			if(m.Msg == 0x0133) {
				return OnWmCtlColorEdit(ref m);
			}
			if(m.Msg == 0x000F) {
				ResetBrush();
				textbox.Invalidate();
			}
			return false;
		}
		/// <summary>
		/// Invalidates the text box for several message ranges, but always returns false, so it
		/// never consumes a message.
		/// </summary>
		internal bool ProcessTextWndProc(ref Message m) {
			if(!IsActive) return false;
			if(m.Msg == 0x0111 || 
				(m.Msg >= 0x0300 && m.Msg < 0x0305)) {
				InvalidateContent(textbox);
			}
			if(m.Msg >= 0x0100 && m.Msg < 0x0109) {
				InvalidateContent(textbox);
			}
			switch(m.Msg) {
				case 0x0114:
				case 0x0115:
				case 0x020A:
					InvalidateContent(textbox, true);
					break;
			}
			return false;
		}
		void InvalidateContent(Control textbox, bool immediately = false) {
			// A null check is needed because Dispose sets textbox to null.
			if (textbox == null) return;
			textbox.Invalidate(); 
		}
	}
}
