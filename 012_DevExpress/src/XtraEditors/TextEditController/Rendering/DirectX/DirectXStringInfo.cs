/*
 * Wraps one string so it can be measured and drawn through the paint object of a GraphicsCache.
 * The font comes from an override set through SetFontInternal, or otherwise from the owning
 * provider's font metrics. Instances are created by Initialize. UpdateLine also builds a masked
 * display text for password editors, then drops the line's cached character data.
 */
using System;
using System.Drawing;
using DevExpress.XtraEditors.TextEditController.InputHandler;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;

namespace DevExpress.XtraEditors.TextEditController.Rendering.DirectX {
	class DirectXStringInfo : BaseStringInfo {
		string text;
		System.Drawing.Font font;
		public DirectXStringInfo(DirectXTextProvider provider) {
			Provider = provider;
		}
		public static DirectXStringInfo Initialize(DirectXTextProvider provider, string txt) {
			DirectXStringInfo res = new DirectXStringInfo(provider);
			res.text = txt;
			return res;
		}
		DirectXTextProvider Provider {
			get;
			set;
		}
		public override void Dispose() {
			// After disposal, Font works only if SetFontInternal supplied a font, because the
			// provider-based fallback is gone.
			this.Provider = null;
		}
		protected internal override void SetFontInternal(System.Drawing.Font font) {
			this.font = font;
		}
		System.Drawing.Font Font {
			get {
				if(font != null) return font;
				return Provider.FontMetrics.Font;
			}
		}
		public override Size GetSizeCore(GraphicsCache cache) {
			return cache.Paint.CalcTextSizeInt(cache.Graphics, text, Font, StringFormatInfo.GenericDefault, int.MaxValue);
		}
		public override void Draw(GraphicsCache cache, IntPtr hdc, Rectangle destRectangle, Rectangle clipBounds, Color foreColor, System.Drawing.StringFormat format) {
			// A clip is set only when clipBounds cuts into the destination horizontally. Otherwise
			// the string is drawn directly, with no save or restore of the clip.
			if(clipBounds.Right < destRectangle.Right || clipBounds.X > destRectangle.X) {
				GraphicsClipState state = cache.SaveAndSetClip(clipBounds, true);
				cache.DrawString(text, Font, cache.GetSolidBrush(foreColor), destRectangle, format);
				cache.RestoreClipRelease(state);
			}
			else {
				cache.DrawString(text, Font, cache.GetSolidBrush(foreColor), destRectangle, format);
			}
		}
		bool GetPasswordChar(out char passChar) {
			return Provider.Owner.TryGetPasswordChar(out passChar);
		}
		public override void UpdateLine(GraphicsCache cache, DocumentLine line, int maxWidth) {
			CheckPasswordText(cache, maxWidth, line);
			line.CharInfos = null;
			line.MaxWidth = -1;
		}
		void CheckPasswordText(GraphicsCache cache, int maxWidth, DocumentLine line) {
			// Prompt text is never masked. Without a password character, the line keeps its plain
			// text and PassText is left as it was.
			if(line.IsPromptText)
				return;
			char ch;
			if(!GetPasswordChar(out ch))
				return;
			int chWidth = (int)cache.CalcTextSize(ch.ToString(), Font).Width;
			// Sub-lines are laid out with the width of the password character, since every visible
			// glyph will be that character.
			DocumentLayoutCalculator.PopulateSubLineListCore(line, maxWidth, chWidth);
			int k = 0;
			char[] chs = new char[line.Text.Length];
			for(int i = 0; i < line.SubLineCount; i++) {
				DocumentSubLineInfo subLine = line.SubLineList[i];
				// Gaps before a sub-line's start become spaces, and positions inside a sub-line
				// get the password character, so masked indices match positions in Text.
				while(k < subLine.StartIndex) {
					chs[k] = ' ';
					k++;
				}
				while(k < subLine.StartIndex + subLine.Length) {
					chs[k] = ch;
					k++;
				}
			}
			line.PassText = new string(chs);
		}
	}
}
