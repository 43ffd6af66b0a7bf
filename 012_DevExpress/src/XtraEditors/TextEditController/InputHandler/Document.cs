/*
 * Holds editor text as a list of DocumentLine objects, with a parallel offsets list giving where
 * each line starts when line breaks are not counted. Text enters through SetText, Append,
 * InsertChar, Insert and CommitChange, and leaves through the Remove family. Each edit keeps
 * offsets in step with lines and sets IsDirty. Public edits also record undo entries in
 * Owner.UndoManager, move Owner.Caret.State, and call UpdateEditorState to notify the owner and
 * refresh scroll bars. Scratch Documents filled with SetText(..., main: false) carry inserted or
 * removed fragments to the undo manager without raising a text-changed notification.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.Windows.Forms;
using System.Drawing;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraEditors.TextEditController.Core;
using DevExpress.XtraEditors.TextEditController.Blots;
using DevExpress.XtraEditors.TextEditController.Utils;
namespace DevExpress.XtraEditors.TextEditController.InputHandler {
	#region document
	public class Document {
		/// <summary>
		/// Reset starts this with one empty line, so index 0 is valid on a fresh document; HasText
		/// still copes with a zero count.
		/// </summary>
		List<DocumentLine> lines;
		List<int> offsets;
		StringBuilder innerTextBuilder;
		string[] lineSeparators;
		/// <summary>
		/// Caches the last text set or built; SetText compares against it to skip rebuilding for an
		/// identical string.
		/// </summary>
		string innerText;
		bool isDirectXMode;
		/// <summary>
		/// Null means follow Owner.CharacterCasing; set only through the CharacterCasing setter.
		/// </summary>
		CharacterCasing? characterCasing;
		readonly string defaultLineBreak = Environment.NewLine;
		public Document(TextEditController owner) {
			this.Owner = owner;
			this.Reset();
		}
		/// <summary>
		/// Does not touch innerText, so Clear resets that cache itself before calling here.
		/// </summary>
		void Reset() {
			this.lines = new List<DocumentLine>();
			this.lines.Add(new DocumentLine());
			this.offsets = new List<int>();
			this.offsets.Add(0);
			this.lineSeparators = CreateLineSeparators();
			this.innerTextBuilder = new StringBuilder(128);
			IsDirty = true;
		}
		/// <summary>
		/// A single empty line counts as no text, but two lines count as text even when both are
		/// empty, because a lone line break is content.
		/// </summary>
		protected internal bool HasText {
			get {
				if(lines.Count == 0)
					return false;
				if(lines.Count > 1)
					return true;
				return lines[0].Text.Length > 0;
			}
		}
		public TextEditController Owner { get; }
		public int LinesCount { get { return lines.Count; } }
		public int MaxLineWidth { get; set; }
		internal bool IsDirty { get; set; }
		/// <summary>
		/// Marks the document dirty only when the value actually changes.
		/// </summary>
		internal bool IsDirectXMode {
			get { return this.isDirectXMode; }
			set {
				if(IsDirectXMode == value) return;
				this.isDirectXMode = value;
				IsDirty = true;
			}
		}
		protected internal List<DocumentLine> Lines { get { return lines; } }
		protected virtual string[] CreateLineSeparators() {
			return new string[] { defaultLineBreak };
		}
		protected internal CharacterCasing CharacterCasing {
			get { return characterCasing.HasValue ? characterCasing.Value : Owner.CharacterCasing; }
			set { characterCasing = value; }
		}
		/// <summary>
		/// Normal casing leaves the line as is; this is applied by SetText and to new lines in
		/// Append, but not by UpdateLine or InsertChar.
		/// </summary>
		void EnsureChangeCharacterCasing(DocumentLine docLine) {
			switch (this.CharacterCasing) {
				case CharacterCasing.Upper:
					docLine.ToUpper(System.Globalization.CultureInfo.InvariantCulture);
					break;
				case CharacterCasing.Lower:
					docLine.ToLower(System.Globalization.CultureInfo.InvariantCulture);
					break;
			}
		}
		/// <summary>
		/// Copies each line's text into a new DocumentLine and rebuilds offsets; for i &gt; 0,
		/// UpdateOffset appends because offsets then holds exactly i entries.
		/// </summary>
		void Assign(List<DocumentLine> source) {
			int count = source.Count;
			lines.Clear();
			lines = null;
			this.lines = new List<DocumentLine>(count);
			this.offsets = new List<int>();
			this.offsets.Add(0);
			for(int i = 0; i < count; i++) {
				lines.Add(new DocumentLine(source[i].Text));
				if(i > 0) UpdateOffset(i);
			}
		}
		/// <summary>
		/// Only the line texts are carried over; a casing override, MaxLineWidth and the innerText
		/// cache start fresh.
		/// </summary>
		public Document Clone() {
			Document document = new Document(this.Owner);
			document.Assign(Lines);
			return document;
		}
		public void Clear() {
			this.innerText = null;
			Reset();
		}
		public void ResetCache() {
			for(int i = 0; i < Lines.Count; i++)
				Lines[i].ResetCache();
		}
		internal void SetIsPromptText(bool value) {
			for(int i = 0; i < Lines.Count; i++)
				Lines[i].IsPromptText = value;
		}
		/// <summary>
		/// StringSplitOptions.None keeps empty pieces, so text ending in a separator yields a
		/// trailing empty line. Single-line owners keep only the first piece when main is true.
		/// Scratch documents (main false) always keep every line and skip the owner notification.
		/// The offsets list is not recreated here: with updateOffsets true each UpdateOffset(i)
		/// either recomputes from i downward or appends, and with false the old entries are left as
		/// they were.
		/// </summary>
		public void SetText(string text, bool updateOffsets, bool main = true) {
			if(text == null) return;
			if(String.Equals(text, innerText)) return;
			string[] newLines = text.Split(lineSeparators, StringSplitOptions.None);
			lines.Clear();
			lines = null;			
			if(Owner.Multiline || !main) { 
				lines = new List<DocumentLine>(newLines.Length); 
				for(int i = 0; i < newLines.Length; i++) {
					string line = newLines[i];
					DocumentLine docLine = new DocumentLine(line);
					EnsureChangeCharacterCasing(docLine);
					lines.Add(docLine);
					if(i > 0 && updateOffsets) UpdateOffset(i);
				}
			} else { 
				DocumentLine docLine = new DocumentLine(newLines[0]);
				EnsureChangeCharacterCasing(docLine);
				lines = new List<DocumentLine>(1);
				lines.Add(docLine);
			}
			this.innerText = text;
			IsDirty = true;
			if(main)
				Owner.OnDocumentTextChanged();
		}
		/// <summary>
		/// The first piece is joined onto the current last line through UpdateLine; the remaining
		/// pieces become new lines. For example, lines "ab" plus "c" + NewLine + "d" give
		/// "abc","d".
		/// </summary>
		public void Append(string text) {
			if(text == null) return;
			string[] newLines = text.Split(lineSeparators, StringSplitOptions.None);
			if(newLines.Length == 0)
				return;
			int lineIndex = LinesCount - 1;
			UpdateLine(lineIndex, lines[lineIndex].Text + newLines[0]);
			lineIndex++;
			for(int i = 1; i < newLines.Length; i++) {
				DocumentLine docLine = new DocumentLine(newLines[i]);
				EnsureChangeCharacterCasing(docLine);
				lines.Add(docLine);
				if(lineIndex > 0) UpdateOffset(lineIndex);
				lineIndex++;
			}
			this.innerText = ToString();
			IsDirty = true;
			Owner.OnDocumentTextChanged();
		}
		public void CommitChange(int startLine, int startChar, int endLine, int endChar, Document change) {			
			Remove(startLine, startChar, endLine, endChar, true);
			int carretChar = Insert(startLine, startChar, change);
			int carretLine = startLine + change.LinesCount - 1;
			UpdateCaretState(carretLine, carretChar);
			UpdateEditorState();
		}
		/// <summary>
		/// Joins lines with AppendLine, so separators are Environment.NewLine whatever
		/// CreateLineSeparators returns, and refreshes the innerText cache.
		/// </summary>
		public override string ToString() {
			if(LinesCount > 1) {
				innerTextBuilder.Clear();
				for(int i = 0; i < LinesCount - 1; i++)
					innerTextBuilder.AppendLine(Lines[i].Text);
				innerTextBuilder.Append(Lines[LinesCount - 1].Text);
				innerText = innerTextBuilder.ToString();
			} else innerText = Lines[0].Text;
			return this.innerText;
		}
		/// <summary>
		/// Trims doc in place so it fits into MaxLength minus the owner's current TextLength;
		/// separators in the string count as characters. With MaxLength 10, TextLength 8 and
		/// "abcd", the result is "ab". When nothing is cut, SetText sees the string ToString just
		/// cached and returns without work. With no free space, doc becomes a single empty line and
		/// HasText turns false.
		/// </summary>
		void Validate(Document doc) {
			if(Owner.MaxLength <= 0)
				return;
			int freeSpace = Math.Max(0, Owner.MaxLength - Owner.TextLength);
			string source = doc.ToString();
			if(string.IsNullOrEmpty(source))
				return;
			string value = source.Substring(0, Math.Min(source.Length, freeSpace));
			doc.SetText(value, true, false);
		}
		/// <summary>
		/// Scans top to bottom for the first line whose bottom lies below top; a point below every
		/// line maps to the last line.
		/// </summary>
		public virtual DocumentLine GetLineByTop(int top, out int index) {
			for(int i = 0; i < this.lines.Count; i++) {
				DocumentLine line = this.lines[i];
				if(top < (line.Top + line.Size.Height)) {
					index = i;
					return line;
				}
			}
			index = this.LinesCount - 1;
			return this.Lines[index];
		}
		public int GetLineBottom(int lineIndex) {
			DocumentLine line = this.Lines[lineIndex];
			return line.Top + line.Size.Height;
		}
		/// <summary>
		/// Out-of-range indexes yield 0 instead of throwing.
		/// </summary>
		public int GetOffset(int index) {			
			if(index >= 0 && index < this.offsets.Count) 
				return this.offsets[index];
			else 
				return 0;
		}
		public int GetNormalizedOffset(int lineIndex) {
			return GetOffset(lineIndex) + lineIndex * Environment.NewLine.Length;
		}
		/// <summary>
		/// Inserts a placeholder offset first so both lists keep equal length, then recomputes it
		/// and every offset below.
		/// </summary>
		public virtual void InsertLine(int index, DocumentLine line) {
			this.lines.Insert(index, line);
			this.offsets.Insert(index, 0);
			UpdateOffsetsBelow(index);
			IsDirty = true;
		}
		/// <summary>
		/// Starts at 1 at the earliest because offsets[0] stays 0; each entry is built from the one
		/// above, so the loop must run in order.
		/// </summary>
		void UpdateOffsetsBelow(int index) {
			for(int i = Math.Max(index, 1); i < LinesCount; i++) {
				this.offsets[i] = this.offsets[i - 1] + this.lines[i - 1].Text.Length;
			}
		}
		/// <summary>
		/// An index at or past the end appends a single new line. When the
		/// ShouldUpdateOnlyDocumentLine hook says so, only that line is recalculated and IsDirty is
		/// left alone; the base hook returns false.
		/// </summary>
		public void UpdateLine(int index, string text) {
			DocumentLine docLine;
			if(index >= this.lines.Count) {
				docLine = new DocumentLine(text);
				this.lines.Add(docLine);
			} else {
				docLine = this.lines[index];
				docLine.Text = text;
			}
			UpdateOffset(index);
			if(ShouldUpdateOnlyDocumentLine(docLine)) {
				Owner.InputHandler.RecalcLine(this, docLine);
				return;
			}
			IsDirty = true;
		}
		protected virtual bool ShouldUpdateOnlyDocumentLine(DocumentLine line) { return false; }
		/// <summary>
		/// The append branch relies on offsets already holding exactly index entries, so that the
		/// new value lands at position index.
		/// </summary>
		void UpdateOffset(int index) {			
			if(index < this.offsets.Count) 
				UpdateOffsetsBelow(index);			
			else {
				int offset = index > 0 ? this.offsets[index - 1] + this.lines[index - 1].Text.Length : 0;
				this.offsets.Add(offset);
			}
		}
		/// <summary>
		/// A MaxLength of zero or less means no limit.
		/// </summary>
		protected bool QueryInsertChar(int perspectiveLen) {
			return Owner.MaxLength <= 0 || (perspectiveLen <= Owner.MaxLength);
		}
		/// <summary>
		/// cp must lie within 0..line length or Substring throws. For the main document, the limit
		/// is checked against the whole text plus one, and undo records the span cp..cp+1. The
		/// caret then moves one past its own leading char index rather than past cp.
		/// </summary>
		public void InsertChar(int lineIndex, int cp, char ch, bool updateMainDocument = true) {
			if(updateMainDocument && !QueryInsertChar(Owner.TextLength + 1))
				return;
			string line = this.Lines[lineIndex].Text;
			string begin = line.Substring(0, cp);
			string end = line.Substring(cp, line.Length - cp);
			string newLine = begin + ch + end;			
			UpdateLine(lineIndex, newLine);
			if(updateMainDocument) {				
				Owner.UndoManager.Update(ch, lineIndex, cp, cp + 1, false, false);
				int srcIndex = Owner.Caret.State.GetLeadingCharIndex();
				Owner.Caret.State.CharIndex = srcIndex + 1;
				UpdateEditorState();
			}
		}
		public int Insert(int lineIndex, int cp, Document doc) {
			return InsertCore(lineIndex, cp, doc, true);
		}
		/// <summary>
		/// Validate may shorten doc first; if nothing is left, the caret position cp is returned
		/// unchanged. Undo is recorded after the text has changed.
		/// </summary>
		protected int InsertCore(int lineIndex, int cp, Document doc, bool updateUndoState) {
			if(doc == null)
				return cp;
			Validate(doc);
			if(!doc.HasText)
				return cp;
			int carretChar;
			if(doc.LinesCount > 1)
				carretChar = InsertDocumentCore(lineIndex, cp, doc);
			else carretChar = InsertStringCore(lineIndex, cp, doc.Lines[0].Text);
			if(updateUndoState)
				UpdateUndoState(lineIndex, cp, doc);
			return carretChar;
		}
		/// <summary>
		/// Splits the target line at cp. For line "abcd", cp 2 and change "X","Y","Z", the result
		/// is "abX","Y","Zcd", and the returned caret char is 1, the length of "Z". begin is read
		/// before UpdateLine overwrites the line.
		/// </summary>
		int InsertDocumentCore(int lineIndex, int cp, Document doc) {
			string begin = GetStringFromLine(lineIndex, 0, -1);
			string firstLine = doc.Lines[0].Text;
			string lastLine = doc.Lines[doc.LinesCount - 1].Text;
			UpdateLine(lineIndex, begin.Substring(0, cp) + firstLine.Substring(0, firstLine.Length));
			int linesCount = doc.LinesCount - 2;
			int nextLineIndex = CalculateNextLineIndex(lineIndex);
			for(int i = 0; i < linesCount; i++)
				InsertLine(i + nextLineIndex, doc.Lines[i + 1]);
			DocumentLine newLine = new DocumentLine(lastLine + begin.Substring(cp, begin.Length - cp));
			InsertLine(linesCount + nextLineIndex, newLine);			
			return lastLine.Length;
		}
		protected virtual int CalculateNextLineIndex(int lineIndex) {
			return lineIndex + 1;
		}
		/// <summary>
		/// An empty value changes nothing and leaves the caret at cp; otherwise the caret goes just
		/// past the inserted text.
		/// </summary>
		int InsertStringCore(int lineIndex, int cp, string value) {
			if(string.IsNullOrEmpty(value))
				return cp;
			string line = Lines[lineIndex].Text;
			string begin = line.Substring(0, cp);
			string end = line.Substring(cp, line.Length - cp);
			UpdateLine(lineIndex, begin + value + end);
			return cp + value.Length;
		}
		public virtual void InsertLineBreak(int lineIndex, int cp) {
			string lineBreak = GetLineBreak();
			int breakLen = lineBreak.Length;
			// The check uses the whole text length plus the break length.
			if(!QueryInsertChar(Owner.TextLength + breakLen))
				return;
			// A separator split by SetText yields two empty lines, so Insert takes the multi-line
			// path and splits the current line at cp.
			Document doc = new Document(Owner);
			doc.SetText(lineBreak, true, false);
			Insert(lineIndex, cp, doc);			
			LineBreakUpdateCaretState(Owner.Caret.State, lineIndex, doc);
			UpdateEditorState();
		}
		/// <summary>
		/// Puts the caret at the end of the last inserted line; for a plain break this is column 0
		/// of the new line.
		/// </summary>
		internal virtual void LineBreakUpdateCaretState(Caret.CaretState state, int lineIndex, Document doc) {
			state.LineIndex = lineIndex + doc.LinesCount - 1;
			state.CharIndex = doc.Lines[doc.LinesCount - 1].Length;
		}
		protected virtual string GetLineBreak() {
			return defaultLineBreak;
		}
		/// <summary>
		/// del reaches the undo manager only on the single-line path.
		/// </summary>
		public void Remove(int sLine, int sChar, int eLine, int eChar, bool updateUndo = true, bool del = false) {
			if(sLine == eLine)				
				RemoveSubstring(sLine, sChar, eLine, eChar, updateUndo, del);
			else
				RemoveRange(sLine, sChar, eLine, eChar, updateUndo);
		}
		/// <summary>
		/// Keeps the head of the first line up to sChar and the tail of the last line from eChar,
		/// then drops the lines in between and merges the two parts. "abc","def","ghi" from (0,1)
		/// to (2,2) becomes "ai". Undo is captured first because it reads the middle lines that are
		/// about to go.
		/// </summary>
		void RemoveRange(int sLine, int sChar, int eLine, int eChar, bool updateUndo) {
			string firstLine = Lines[sLine].Text;
			string lastLine = Lines[eLine].Text;
			string begin = firstLine.Substring(0, sChar);
			string end = lastLine.Substring(eChar, lastLine.Length - eChar);
			int start = sLine + 1;
			int count = Math.Abs(eLine - sLine);
			if(updateUndo)
				UpdateUndoStateRemoveRange(sLine, sChar, eLine, eChar, firstLine, lastLine);
			RemoveRange(start, count);
			UpdateLine(sLine, begin + end);
			IsDirty = true;
		}
		/// <summary>
		/// Rebuilds the removed text as the rest of the first line, each whole middle line, and the
		/// head of the last line, joined by separators.
		/// </summary>
		protected virtual void UpdateUndoStateRemoveRange(int sLine, int sChar, int eLine, int eChar, string start, string end) {			
			Document doc = new Document(Owner);
			string begin = start.Substring(sChar, start.Length - sChar);
			string tail = end.Substring(0, eChar);
			StringBuilder sb = new StringBuilder(128);
			sb.AppendLine(begin);
			for(int i = sLine + 1; i < eLine; i++)
				sb.AppendLine(Lines[i].Text);
			sb.Append(tail);
			doc.SetText(sb.ToString(), true, false);
			Owner.UndoManager.Update(doc, sLine, sChar, eLine, eChar, true, false);
		}
		/// <summary>
		/// Char positions may come in either order. An empty range or a start past the line end
		/// does nothing, and end is clamped, so "hello" with 4..9 becomes "hell".
		/// </summary>
		void RemoveSubstring(int sLine, int sChar, int eLine, int eChar, bool updateUndo, bool del) {
			int start = Math.Min(sChar, eChar);
			int end = Math.Max(sChar, eChar);
			if(start == end)
				return;
			string line = Lines[sLine].Text;
			int len = line.Length;
			if(start >= len) 
				return;
			if(end > len)
				end = len;
			string begin = line.Substring(0, start);
			string tail = line.Substring(end, len - end);
			if(updateUndo)
				UpdateUndoStateRemoveSubstring(sLine, sChar, eLine, eChar, del, line, start, end);
			UpdateLine(sLine, begin + tail);
			IsDirty = true;
		}
		/// <summary>
		/// The one-character test uses the caller's indexes rather than the clamped ones; a single
		/// character goes to undo as a char, anything longer as a scratch Document.
		/// </summary>
		protected virtual void UpdateUndoStateRemoveSubstring(int sLine, int sChar, int eLine, int eChar, bool del, string line, int startIndex, int endIndex) {
			string value = line.Substring(startIndex, endIndex - startIndex);
			if(Math.Abs(eChar - sChar) == 1) {
				Owner.UndoManager.Update(value[0], sLine, sChar, eChar, true, del);
			}
			else {
				Document changes = new Document(Owner);
				changes.SetText(value, true, false);
				Owner.UndoManager.Update(changes, sLine, sChar, eLine, eChar, true, del);
			}
		}
		/// <summary>
		/// backspace false is passed on as del true; afterwards the caret is placed at sChar on
		/// lineIndex.
		/// </summary>
		public void RemoveString(int lineIndex, int sChar, int endLineIndex, int eChar, bool backspace = true) {
			Remove(lineIndex, sChar, endLineIndex, eChar, true, !backspace);
			InsertStringCore(lineIndex, sChar, String.Empty);
			Owner.Caret.State.LineIndex = lineIndex;
			Owner.Caret.State.CharIndex = sChar;
			UpdateEditorState();
		}
		/// <summary>
		/// Disposes the removed lines before dropping them, then shifts offsets up from start.
		/// </summary>
		public virtual void RemoveRange(int start, int count) {
			for(int i = start; i < start + count; i++)
				lines[i].Dispose();
			this.lines.RemoveRange(start, count);
			this.offsets.RemoveRange(start, count);
			UpdateOffsetsBelow(start);
			IsDirty = true;
		}
		/// <summary>
		/// Zero placeholders keep offsets aligned with lines until UpdateOffsetsBelow fills them
		/// in.
		/// </summary>
		public virtual void InsertRange(int index, DocumentLine[] lines) {
			this.lines.InsertRange(index, lines);
			this.offsets.InsertRange(index, new int[lines.Length]);
			UpdateOffsetsBelow(index);
			IsDirty = true;
		}
		/// <summary>
		/// str is the full new line text; only the span cp..cp+length of the composition result is
		/// recorded for undo.
		/// </summary>
		public void IMEUpdateLine(int lineIndex, int cp, string str, string imeCompositionResult) {
			UpdateLine(lineIndex, str);
			int end = cp + imeCompositionResult.Length;
			Owner.UndoManager.AppendImeCompResult(imeCompositionResult,
				lineIndex, cp, end, false);
			UpdateEditorState();
		}
		/// <summary>
		/// A multi-line insert ends at column length-of-last-line on the final line; a single-line
		/// insert ends at cp + length, for example cp 3 plus "ab" ends at 5.
		/// </summary>
		void UpdateUndoState(int lineIndex, int cp, Document doc) {
			int endLine = doc.LinesCount - 1;
			int lineIdx = lineIndex + endLine;
			int cpEnd = doc.Lines[endLine].Text.Length;
			int end = (doc.LinesCount > 1) ? cpEnd : cp + cpEnd;
			Owner.UndoManager.Update(doc, lineIndex, cp, lineIdx, end, false, false);
		}
		protected virtual void UpdateEditorState() {
			Owner.OnDocumentTextChanged();
			UpdateController();
		}
		/// <summary>
		/// -1 means up to the end of the line; an empty line returns early before Substring is
		/// called.
		/// </summary>
		string GetStringFromLine(int sLine,  int sCh, int endCh) {
			string line = Lines[sLine].Text;
			if(endCh == -1) endCh = line.Length;
			if(string.IsNullOrEmpty(line)) return string.Empty;
			return line.Substring(sCh, endCh - sCh);
		}
		void UpdateController() {
			Owner.ViewInfo.UpdateScrollBars();
		}
		/// <summary>
		/// Clamps charIndex to the length of the target line before moving the caret.
		/// </summary>
		protected void UpdateCaretState(int lineIndex, int charIndex) {
			string text = Lines[lineIndex].Text;
			if(lineIndex > LinesCount - 1) {
				lineIndex = LinesCount - 1;
				charIndex = text.Length;
			}
			if(charIndex > text.Length)
				charIndex = text.Length;
			Owner.Caret.State.LineIndex = lineIndex;
			Owner.Caret.State.CharIndex = charIndex;
		}		
		/// <summary>
		/// Predicts the line text after a Delete: the selection is removed, or, when empty, the
		/// character at the selection start is removed. "abc" with start 1 and length 0 gives "ac";
		/// null means there is nothing to delete at the line end.
		/// </summary>
		public string GetLineDelText(int lineIndex) {
			if(lineIndex < LinesCount) {
				var line = Lines[lineIndex];
				int sh = Math.Max(line.SelectionStart, 0);
				int eh = Math.Max(line.SelectionStart + line.SelectionLength, 0);
				string src = line.Text;
				if(src == null)
					return null;
				int startSelIndex = Math.Min(sh, eh); if(startSelIndex < 0) startSelIndex = 0;
				int endSelIndex = Math.Max(sh, eh); if(endSelIndex > src.Length) endSelIndex = src.Length;
				if(endSelIndex == startSelIndex) {
					if(endSelIndex == src.Length)
						return null;
					return src.Substring(0, startSelIndex) + src.Substring(endSelIndex + 1);
				}
				else
					return src.Substring(0, startSelIndex) + src.Substring(endSelIndex);
			} else
				return null;
		}
		/// <summary>
		/// With no selection on the line, charIndex is used and the character before it is removed,
		/// so "abc" at 2 gives "ac"; null is returned at column 0.
		/// </summary>
		public string GetLineBackspaceText(int lineIndex, int charIndex) {
			if(lineIndex < LinesCount) {
				var line = Lines[lineIndex];
				int sh = Math.Max(line.SelectionStart, 0);
				int eh = Math.Max(line.SelectionStart + line.SelectionLength, 0);
				if(!line.ContainsSelection) sh = eh = charIndex;
				string src = line.Text;
				if(src == null)
					return null;
				int startSelIndex = Math.Min(sh, eh); if(startSelIndex < 0) startSelIndex = 0;
				int endSelIndex = Math.Max(sh, eh); if(endSelIndex > src.Length) endSelIndex = src.Length;
				if(endSelIndex == startSelIndex) {
					if(startSelIndex > 0)
						return src.Substring(0, startSelIndex - 1) + src.Substring(endSelIndex);
					else
						return null;
				}
				else
					return src.Substring(0, startSelIndex) + src.Substring(endSelIndex);
			} else
				return null;
		}
		/// <summary>
		/// Replaces the selection with change, or inserts at SelectionStart when it is empty;
		/// "abcd" with selection 1..3 and change "X" gives "aXd".
		/// </summary>
		public string GetLineChangeText(int lineIndex, string change) {
			if(lineIndex < LinesCount) {
				var line = Lines[lineIndex];
				int sh = Math.Max(line.SelectionStart, 0);
				int eh = Math.Max(line.SelectionStart + line.SelectionLength, 0);
				string src = line.Text;
				if(src == null || change == null)
					return null;
				int startSelIndex = Math.Min(sh, eh); if(startSelIndex < 0) startSelIndex = 0;
				int endSelIndex = Math.Max(sh, eh); if(endSelIndex > src.Length) endSelIndex = src.Length;
				return src.Substring(0, startSelIndex) + change + src.Substring(endSelIndex);
			} else
				return null;
		}
		/// <summary>
		/// Applies a stored range without recording a new undo entry or notifying the owner.
		/// </summary>
		internal void Remove(DocumentState state) {
			Remove(state.StartLine, state.StartChar, state.EndLine, state.EndChar, false);
		}
		/// <summary>
		/// Still passes through Validate, so the stored text can be trimmed to MaxLength; no new
		/// undo entry is recorded.
		/// </summary>
		internal void Insert(DocumentState state) {
			InsertCore(state.StartLine, state.StartChar, state.Document, false);
		}
	}
	#endregion
}
