/*
 * Holds one line of editor text with its selection, layout results and cached measurements.
 * Changing Text through its setter clears the cached character infos, password text and maximum
 * width, so layout code has to rebuild them before reading them again. GetDisplayText returns the
 * password mask when one has been set and the raw text otherwise, and renderers measure and draw
 * that display text. GetSegmentWidth adds up the cached per-character widths and expands tabs to
 * the next tab stop.
 */
using System;
using System.Text;
using System.Drawing;
using DevExpress.XtraEditors.TextEdit;
using System.Globalization;
using DevExpress.Utils;
namespace DevExpress.XtraEditors.TextEditController.InputHandler {
	public class DocumentLine {
		string text;
		int selectionStart;
		int selectionLength;
		internal bool IsDirty { get; set; } = true;
		public DocumentLine()
			: this(string.Empty) {
		}
		public DocumentLine(string text) {
			Text = text;
			// A value of -1 means "no selection". ContainsSelection tests for exactly this value,
			// and ClearSelection sets it back.
			selectionStart = -1;
		}
		public string Text {
			get { return text; }
			set {
				// Assigning an equal string returns early, so the caches are kept. Only a real
				// change discards them.
				if(Text == value)
					return;
				text = value;
				ResetCache();
			}
		}
		internal void ResetCache() {
			CharInfos = null;
			PassText = null;
			// A MaxWidth of -1 marks the width as not yet computed.
			MaxWidth = -1;
		}
		internal string GetDisplayText() {
			if(!String.IsNullOrEmpty(PassText))
				return PassText;
			return Text;
		}
		public int Length {
			get {
				if(string.IsNullOrEmpty(Text))
					return 0;
				return Text.Length;
			}
		}
		public bool ContainsSelection {
			get {
				return SelectionStart != -1;
			}
		}
		public int SelectionStart {
			get { return selectionStart; }
			set {
				if(selectionStart == value)
					return;
				selectionStart = value;
			}
		}
		public int SelectionLength {
			get { return selectionLength; }
			set {
				if(selectionLength == value)
					return;
				selectionLength = value;
			}
		}
		public void ClearSelection() {
			SelectionStart = -1;
			SelectionLength = 0;
		}
		public Size Size { get; set; }
		public int FontHeight { get; set; }
		public int Top { get; set; }
		public LineCharInfo[] CharInfos { get; set; }
		internal int MaxWidth { get; set; }
		public string PassText { get; set; }
		public DocumentSubLineInfo[] SubLineList { get; set; }
		public Block[] Blocks { get; set; }
		public int SubLineCount { get; set; }
		internal bool IsPromptText { get; set; }
		public bool ToUpper(CultureInfo culture) {
			if(string.IsNullOrEmpty(Text))
				return false;
			// The result is true only if every character is upper case after conversion. Any
			// digit, space or punctuation makes it false.
			bool res = true;
			StringBuilder sb = new StringBuilder(Text);
			for(int i = 0; i < sb.Length; ++i) {
				sb[i] = char.ToUpper(Text[i], culture);
				res &= char.IsUpper(sb[i]);
			}
			Text = sb.ToString();
			return res;
		}
		public bool ToLower(CultureInfo culture) {
			if(string.IsNullOrEmpty(Text))
				return false;
			bool res = true;
			StringBuilder sb = new StringBuilder(Text);
			for(int i = 0; i < Text.Length; ++i) {
				sb[i] = char.ToLower(Text[i], culture);
				res &= char.IsUpper(Text[i]);
			}
			Text = sb.ToString();
			return res;
		}
		public DocumentCharInfo[] GetCharInfo(DocumentSubLineInfo subLine, bool isRightToLeft) {
			DocumentCharInfo[] res = subLine.CharInfos;
			// Sub-line character infos are built on first request from this line's text and cached
			// char infos. The helper fills subLine.CharInfos, which is then returned.
			if(res == null) {
				DocumentTextLayoutHelper.CreateSublineCharInfos(this.Text, this.CharInfos, subLine, isRightToLeft);
				return subLine.CharInfos;
			}
			return res;
		}
		public int GetSegmentWidth(int startIndex, int endIndex, int tabSpaceCount, int clipPosition = -1) {
			LineCharInfo[] charInfos = this.CharInfos;
			int res = 0;
			LineCharInfo prevInfo = new LineCharInfo();
			// A tab size of zero or less falls back to 8 columns.
			if(tabSpaceCount <= 0)
				tabSpaceCount = 8;
			// Counts the extra columns taken up by earlier tabs, so later tabs line up with tab
			// stops and not with character indices.
			int correction = 0;
			for(int i = startIndex; i < endIndex; i++) {
				LineCharInfo charInfo = charInfos[i];
				int leading = charInfo.Leading;
				int trailing = charInfo.Trailing;
				// Consecutive entries with the same Leading and Trailing values add their width
				// only once.
				if(prevInfo.Leading != leading || prevInfo.Trailing != trailing) {
					// When a clip position is given, characters whose Leading or Trailing lies
					// beyond it add nothing, and prevInfo is not updated for them.
					if(clipPosition != -1 && (leading > clipPosition || trailing > clipPosition)) {
						continue;
					}
					if(charInfo.TabSpaceCount > 0) {
						int spaceCount = charInfo.TabSpaceCount;
						// Columns to the next stop. Example: tab size 4, startIndex 0, a tab at
						// i=1 with correction 0 gives 4 - 1 % 4 = 3. It adds Width/spaceCount*3,
						// and correction becomes 2, so the character at i=2 counts as column 4.
						int deltaWidth = tabSpaceCount - (i + correction - startIndex) % tabSpaceCount;
						res += charInfo.Width / spaceCount * deltaWidth;
						correction += deltaWidth - 1;
					}
					else {
						res += charInfo.Width;
					}
					prevInfo = charInfo;
				}
			}
			return res;
		}
		public void SetDirty() {
			IsDirty = true;
			// A Top of -1 and an empty Size mark the position and size as unknown. The character
			// caches are left in place.
			Top = -1;
			Size = Size.Empty;
		}
		public void Dispose() {
			ResetCache();
		}
	}
}
