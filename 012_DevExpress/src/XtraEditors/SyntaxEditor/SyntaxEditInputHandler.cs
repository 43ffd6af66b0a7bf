/*
 * Adapts text input to the syntax editor. Caret steps and clicks respect folded lines, Tab indents
 * every line of a multi-line selection, and typed chars feed the autocomplete handler. Text that
 * replaces a selection goes through the document's replace path. Word moves and Home use their own
 * character classes, and a flag can force caret scrolling to align to the top.
 */
using System;
using System.Drawing;

namespace DevExpress.XtraEditors.SyntaxEditor {
	using DevExpress.XtraEditors.TextEditController;
	using DevExpress.XtraEditors.TextEditController.Caret;
	using DevExpress.XtraEditors.TextEditController.InputHandler;
	using DevExpress.XtraEditors.TextEditController.InputHandler.Handlers;

	class SyntaxEditInputHandler : TextEditController.TextInputHandler {
		public SyntaxEditInputHandler(ITextEditControllerOwner owner) : base(owner) {
			SyntaxEdit = (SyntaxEdit)owner.Instance;
		}
		protected SyntaxEdit SyntaxEdit { get; }
		SyntaxDocument Document => (SyntaxDocument)base.Document;
		internal enum ScrollToCaretAlign { None, Top, Bottom }

		internal new SyntaxEditController Controller => base.Controller as SyntaxEditController;



		#region Keyboard
		/// <summary>
		/// A Tab over a selection spanning two or more lines indents those lines instead of typing.
		/// Any other char is typed and then passed to the autocomplete handler.
		/// </summary>
		internal override void ProcessChar(char ch) {
			if(ch == '\t' && HandleMultilineTab())
				return;
			base.ProcessChar(ch);
			SyntaxEdit.AutocompleteHandler?.ProcessChar(SyntaxEdit.EditController.Document, CaretState, ch);
		}
		#endregion
		#region BaseInputHandler
		#region virt scrolling
		protected override int GetNextVisibleLineIndex(int lineIndex) {
			return SyntaxEdit.FoldingManager.GetNextVisibleIndex(lineIndex);
		}
		protected override int GetPreviousVisibleLineIndex(int lineIndex) {
			return SyntaxEdit.FoldingManager.GetPreviousVisibleIndex(lineIndex);
		}
		#endregion
		#region Misc Editing
		/// <summary>
		/// If a selection was removed, the text is inserted through the document's range Replace at
		/// the caret, so undo receives a replace state.
		/// </summary>
		internal override void Insert(string text) {
			bool isSelection = RemoveSelectedChars();
			if(isSelection) ReplaceCore(text);
			else InsertCore(text);
			Controller.UpdatePanelBounds();
		}
		void ReplaceCore(string text) {
			Document doc = new Document(Controller);
			doc.SetText(text, true, true);
			int charIndex = CaretState.GetLeadingCharIndex();
			int lineIndex = CaretState.LineIndex;
			Document.Replace(lineIndex, charIndex, lineIndex, charIndex, doc);
			// Clamps the caret line and column if they end up past the text.
			if(lineIndex >= Document.LinesCount) CaretState.LineIndex = Document.LinesCount - 1;
			DocumentLine line = Document.Lines[lineIndex];
			if(line == null) return;
			int lineLength = line.Length;
			if(CaretState.GetLeadingCharIndex() > lineLength) CaretState.CharIndex = lineLength;
			Controller.Redraw(true);
		}
		/// <summary>
		/// Swaps the line bounds when the selection runs upward. Each line gets a tab at column 0
		/// with its own undo update and reset, followed by one text-changed notice.
		/// </summary>
		private bool HandleMultilineTab() {
			int line1 = Controller.Caret.State.SelectionStartLine;
			int line2 = Controller.Caret.State.SelectionEndLine;
			if(line1 < 0 || line2 < 0 || line1 == line2) return false;
			if(line1 > line2) {
				int temp = line1;
				line1 = line2;
				line2 = temp;
			}
			for(int i = line1; i <= line2; i++) {
				Document.InsertChar(i, 0, '\t', false);
				Controller.UndoManager.Update('\t', i, 0, 1, false, false);
				Controller.UndoManager.Reset();
			}
			Controller.OnDocumentTextChanged();
			return true;
		}
		/// <summary>
		/// Never returns null. Line breaks are converted to CRLF when the converter says they need
		/// it.
		/// </summary>
		protected override string GetClipboardTextData() {
			string result = base.GetClipboardTextData();
			if(result != null && LineBreakConverter.Default.ShouldConvertToCRLF(result)) {
				result = LineBreakConverter.Default.ConvertToCRLF(result);
			}
			return result ?? string.Empty;
		}
		#endregion
		#endregion
		#region Mouse
		public override void SetCharIndexByPosition(Point position, bool isMousePosition) {
			if(TextEditController.TextInputHandler.InvalidPoint == position) return;
			int lineIndex, charIndex;
			DocumentLine line;
			bool isLeading;
			GetCharByPosition(position, isMousePosition, out line, out lineIndex, out charIndex, out isLeading);
			// A click on a collapsed line puts the caret, trailing, at the end that the folding
			// manager reports for that line.
			if(SyntaxEdit.FoldingManager.IsCollapsed(lineIndex)) {
				charIndex = SyntaxEdit.FoldingManager.GetLineContextEnd(lineIndex);
				isLeading = false;
			}
			CaretState.LineIndex = lineIndex;
			CaretState.SetCharIndex(charIndex, isLeading);
			CaretState.SaveCharIndex();
			SetCaretPositionCore(line);
			SyntaxEdit.UpdateNavigationHighlight();
		}
		#endregion
		/// <summary>
		/// Toggles between the first non-whitespace column and 0. On "    x", a caret at column 6
		/// goes to 4, and a caret at column 4 or less goes to 0.
		/// </summary>
		protected override int GetHomeIndexSimple() {
			string text = Controller.Document.Lines[CaretState.LineIndex].Text;
			int leadingIndex = CaretState.GetLeadingCharIndex();
			int i = 0;
			for(; i < text.Length; i++) {
				if(!char.IsWhiteSpace(text[i])) break;
			}
			return (leadingIndex > i) ? i : 0;
		}
		#region word navigation
		/// <summary>
		/// Returns 0 for whitespace, 1 for a letter or digit, and -1 for anything else. A word is a
		/// run of one type.
		/// </summary>
		int GetCharType(char ch) {
			if(char.IsWhiteSpace(ch)) return 0;
			return char.IsLetterOrDigit(ch) ? 1 : -1;
		}
		/// <summary>
		/// Starting on whitespace, it stops at the next non-whitespace char. Otherwise it runs over
		/// same-type chars plus any whitespace after them: on "foo  bar", starting at 0 gives 5.
		/// </summary>
		protected override int GetWordEndIndex(string text, int index, int length) {
			if(index >= length) return length;
			int prevCharType = GetCharType(text[index]);
			if(prevCharType == 0) { // White space
				for(; index < length; index++) {
					if(GetCharType(text[index]) != 0)
						break;
				}
				return index;
			}
			while(true) {
				int charType = GetCharType(text[index]);
				if(charType == 0) prevCharType = 0;
				else if(charType != prevCharType) break;
				if(++index < length) continue;
				break;
			}
			return index;
		}

		/// <summary>
		/// Skips whitespace backward, then walks back over chars of the found type and returns the
		/// first char of that run. On "foo  bar", starting at 7 gives 5 and starting at 4 gives 0.
		/// </summary>
		protected override int GetWordStartIndex(string text, int index, int length) {
			if(index >= length) return length;
			index = Math.Max(0, index);
			int prevCharType = GetCharType(text[index]);
			if(prevCharType == 0) { // White space
				for(; index >= 0; index--) {
					if(GetCharType(text[index]) != 0)
						break;
				}
			}
			if(index <= 0) return 0;
			prevCharType = GetCharType(text[index]);
			for(; index >= 0; index--) {
				int charType = GetCharType(text[index]);
				if(charType == 0 || charType != prevCharType) {
					index++;
					break;
				}
			}
			return Math.Max(0, index);
		}
		#endregion
		#region ScrollToCaret
		internal ScrollToCaretAlign ScrollToCaretForcedAlign { get; set; } = ScrollToCaretAlign.None;
		/// <summary>
		/// A forced Top alignment overrides the caller. Bottom and None keep the value that was
		/// passed.
		/// </summary>
		protected override int ScrollVertical(int y, bool alignTop = false) {
			if(ScrollToCaretForcedAlign == ScrollToCaretAlign.Top) alignTop = true;
			return base.ScrollVertical(y, alignTop);
		}
		#endregion
	}
}
