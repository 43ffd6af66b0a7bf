/*
 * Extends the editor document so line edits keep the folding manager in step, caret moves skip
 * collapsed lines, and a line break can copy the current indentation. FindAll builds a
 * SyntaxEditSearchTable of match ranges for each line, and Replace, ReplaceAll and ReplaceRange
 * apply those ranges. The range-level Replace sets replaceOffset, and its callers read it right
 * away to shift later ranges on the same line, so they must read it before the next Replace.
 */
using System;
using System.Text;
using System.Collections.Generic;
using System.Drawing;
using DevExpress.Utils;

namespace DevExpress.XtraEditors.SyntaxEditor {
	using DevExpress.XtraEditors.TextEditController.InputHandler;
	using DevExpress.XtraEditors.TextEditController;

	public class SyntaxDocument : Document {
		#region Fields
		/// <summary>
		/// Length change from the last range replacement: the first replacement line's length minus
		/// the replaced length.
		/// </summary>
		private int replaceOffset;
		#endregion

		public SyntaxDocument(TextEditController owner)
			: base(owner) {
			OwnerCore = owner as SyntaxEditController;
		}
		SyntaxEditController OwnerCore { get; }
		SyntaxFoldingManagerBase FoldingManager => OwnerCore.SyntaxEdit.FoldingManager;

		#region Document overrides
		protected override bool ShouldUpdateOnlyDocumentLine(DocumentLine line) {
			return true;
		}
		/// <summary>
		/// If a highlighter is set and the autocomplete handler reports that it already placed the
		/// caret after the new line, the base placement is skipped.
		/// </summary>
		internal override void LineBreakUpdateCaretState(DevExpress.XtraEditors.TextEditController.Caret.CaretState state, int lineIndex, Document doc) {
			if(OwnerCore.SyntaxEdit.Highlighter != null && OwnerCore.SyntaxEdit.AutocompleteHandler.UpdateCaretPositionAfterNewLine(state)) return;
			base.LineBreakUpdateCaretState(state, lineIndex, doc);
		}


		/// <summary>
		/// Returns the first line whose bottom edge lies below the given top. A top past every line
		/// falls back to the last line the folding manager still shows.
		/// </summary>
		public override DocumentLine GetLineByTop(int top, out int index) {
			for(int i = 0; i < Lines.Count; i++) {
				DocumentLine dl = Lines[i];
				if(top < dl.Top + dl.Size.Height) {
					index = i;
					return dl;
				}
			}
			index = FoldingManager.GetLastVisibleLineIndex(LinesCount);
			return Lines[index];
		}
		protected override void UpdateEditorState() {
			base.UpdateEditorState();
			OwnerCore.UpdateSearch();
		}
		/// <summary>
		/// A break on a collapsed line goes at the end of the line just before the next visible
		/// one, so it lands after the folded block. The fold at the original index is then
		/// switched.
		/// </summary>
		public override void InsertLineBreak(int lineIndex, int cp) {
			int insertIndex = lineIndex;
			bool isInvisible = FoldingManager.IsCollapsed(insertIndex);
			if(isInvisible) {
				insertIndex = FoldingManager.GetNextVisibleIndex(insertIndex) - 1;
				cp = Lines[insertIndex].Length;
			}
			base.InsertLineBreak(insertIndex, cp);
			if(isInvisible) FoldingManager.SwitchLineState(lineIndex, false);
			OwnerCore.ScrollViewToCaret();
		}
		/// <summary>
		/// The base edit runs first, then the folding manager gets the same index and count, so its
		/// per-line state matches the line list. InsertRange and RemoveRange follow the same order.
		/// </summary>
		public override void InsertLine(int index, DocumentLine line) {
			base.InsertLine(index, line);
			FoldingManager.InsertLine(index);
		}
		/// <summary>
		/// Caret moves down through the folding manager, so collapsed lines are skipped.
		/// </summary>
		protected override int CalculateNextLineIndex(int lineIndex) {
			return FoldingManager.GetNextVisibleIndex(lineIndex);
		}
		public override void InsertRange(int index, DevExpress.XtraEditors.TextEditController.InputHandler.DocumentLine[] lines) {
			base.InsertRange(index, lines);
			FoldingManager.InsertRange(index, lines.Length);
		}
		public override void RemoveRange(int start, int count) {
			base.RemoveRange(start, count);
			FoldingManager.RemoveRange(start, count);
		}
		/// <summary>
		/// With KeepIndentOnBreak, text from the autocomplete handler wins. Otherwise the break
		/// repeats the caret line's leading whitespace, cut at the caret column: on "    foo" with
		/// the caret at 2 it adds two spaces, and at 6 it adds four.
		/// </summary>
		protected override string GetLineBreak() {
			if(OwnerCore.SyntaxEdit.KeepIndentOnBreak) {
				string res = OwnerCore.SyntaxEdit.AutocompleteHandler?.ProcessNewLine(Owner.Document, Owner.Caret.State);
				if(res != null) return System.Environment.NewLine + res;
				StringBuilder sb = new StringBuilder(128);
				for(int i = 0; i < Lines[Owner.Caret.State.LineIndex].Length 
					&& i < Owner.Caret.State.CharIndex; i++) {
					DevExpress.XtraEditors.TextEditController.InputHandler.DocumentLine line = Lines[Owner.Caret.State.LineIndex];
					if(!char.IsWhiteSpace(line.Text[i])) break;
					sb.Append(line.Text[i]);
				}
				return System.Environment.NewLine + sb;
			}
			return base.GetLineBreak();
		}
		#endregion

		/// <summary>
		/// Skip search over the UTF-16 little-endian bytes of a string, with a shift table indexed
		/// by byte value.
		/// </summary>
		private class BoyerMooreSearch {
			private int[] charOffsets;
			private byte[] substringBytes;
			private int substringLength;
			private int substringBytesLength;
			public BoyerMooreSearch(string substring) {
				substringBytes = Encoding.Unicode.GetBytes(substring);
				charOffsets = new int[256];
				substringLength = substring.Length;
				substringBytesLength = substringBytes.Length;
				for(int i = 0; i < 256; i++) charOffsets[i] = substringBytesLength;
				// Each pattern byte except the last maps to its distance from the pattern end, and
				// later occurrences overwrite earlier ones. Other bytes keep the full length, so
				// for a 2-char (4-byte) pattern an absent byte shifts by 4.
				for(int i = 0; i < substringBytesLength - 1; i++) charOffsets[substringBytes[i]] = substringBytesLength - i - 1;
			}
			/// <summary>
			/// Start is a char index, doubled into a byte offset. A match counts only at an even
			/// byte offset, so it lines up with whole chars, and it is reported as a char index and
			/// the pattern's char length.
			/// </summary>
			public List<SearchRange> FindRanges(int start, string text) {
				int index = start * 2;
				byte[] bytes = Encoding.Unicode.GetBytes(text);
				int lastNotProcessed = bytes.Length - substringBytesLength;
				int last = substringBytesLength - 1;
				var result = new List<SearchRange>();
				while(index <= lastNotProcessed) {
					int charIndex = last;
					for(; charIndex >= 0 && substringBytes[charIndex] == bytes[index + charIndex]; charIndex--) { }
					if(charIndex < 0 && index % 2 == 0) result.Add(new SearchRange(index / 2, substringLength));
					byte nextChar = bytes[Math.Max(index + charIndex, 0)];
					// The shift takes the table entry of the byte where comparison stopped and
					// subtracts how far the comparison got. It is never below 1, so the loop
					// always advances.
					index += Math.Max(charOffsets[nextChar] - substringBytesLength + charIndex + 1, 1);
				}
				return result;
			}
		}
		#region Find Implementation
		/// <summary>
		/// Returns null for an empty pattern. On each line the first hit comes from a
		/// case-insensitive invariant IndexOf, and further hits come from the byte search starting
		/// after it. Lines are added in ascending order.
		/// </summary>
		internal SyntaxEditSearchTable FindAll(string substring, bool ignoreCase = true) {
			if(string.IsNullOrEmpty(substring)) return null;
			SyntaxEditSearchTable result = new SyntaxEditSearchTable();
			string searchSubstring = ignoreCase ? substring.ToLower() : substring;
			BoyerMooreSearch boyerMooreSearch = new BoyerMooreSearch(searchSubstring);
			for(int i = 0; i < LinesCount; i++) {
				string unsearchedLine = Lines[i].Text;
				string line = ignoreCase ? unsearchedLine.ToLower() : unsearchedLine;
				if(line.Length < substring.Length) continue;
				int index = line.IndexOf(substring, System.StringComparison.InvariantCultureIgnoreCase);
				if(index == -1) continue;
				List<SearchRange> ranges = new List<SearchRange>();
				ranges.Add(new SearchRange(index, substring.Length));
				List<SearchRange> aditionalRanges = boyerMooreSearch.FindRanges(index + substring.Length, line);
				if(aditionalRanges.Count > 0) {
					ranges.AddRange(aditionalRanges);
				}
				if(ranges.Count > 0) {
					result.Add(i, ranges);
				}
			}
			return result;
		}
		/// <summary>
		/// Does nothing for a null or empty replacement. Replacing a 3-char range with "hello" sets
		/// replaceOffset to 2.
		/// </summary>
		internal void Replace(int line, SearchRange range, Document replace) {
			if(replace == null) return;
			if(replace.LinesCount == 0) return;
			Remove(line, range.Start, line, range.Start + range.Length, true, false);
			Insert(line, range.Start, replace);
			int replaceLength = replace.Lines[0].Length;
			replaceOffset = replaceLength - range.Length;
		}
		internal void ReplaceAll(SyntaxEditSearchTable searchTable, string replace) {
			Document doc = new Document(OwnerCore);
			doc.SetText(replace, true, false);
			// The offset carries across ranges of one line and resets per line, so each later
			// range is shifted by the growth from earlier replacements.
			foreach(var range in searchTable) {
				this.replaceOffset = 0;
				int lineOffset = 0;
				// Example: ranges at 2 and 10 (length 3) are replaced by a 5-char text. The first
				// replacement sets the offset to 2, so the second range is moved to 12 before it
				// is replaced.
				for(int i = 0; i < range.Value.Count; i++) {
					SearchRange r = range.Value[i];
					r.Move(lineOffset);
					Replace(range.Key, r, doc);
					lineOffset += replaceOffset;
				}
			}
			this.replaceOffset = 0;
		}
		/// <summary>
		/// Replaces one range, shifts the line's later ranges by replaceOffset so they still cover
		/// the same text, and marks the line dirty.
		/// </summary>
		internal void ReplaceRange(int line, List<SearchRange> ranges, int rangeIndex, Document replace) {
			SearchRange range = ranges[rangeIndex];
			Replace(line, range, replace);
			range.Reform(0);
			for(int i = rangeIndex + 1; i < ranges.Count; i++) {
				ranges[i].Move(replaceOffset);
			}
			Lines[line].IsDirty = true;
		}
		/// <summary>
		/// Removes the span, inserts the change, pushes one replace state to undo, and places the
		/// caret on the change's last line at the column InsertCore returned. It then refreshes the
		/// editor, which here also refreshes search.
		/// </summary>
		internal void Replace(int startLine, int startChar, int endLine, int endChar, Document change) {
			Remove(startLine, startChar, endLine, endChar, true, false);
			int leadingOffset = InsertCore(startLine, startChar, change, false);
			int line = startLine + change.LinesCount - 1;
			UpdateUndoStateInsert(startLine, startChar, change);
			UpdateCaretState(line, leadingOffset);
			UpdateEditorState();
		}
		/// <summary>
		/// For a multi-line change the end column is the last line's length. On a single line it is
		/// the start column plus that length: "ab" inserted at column 4 ends at 6.
		/// </summary>
		void UpdateUndoStateInsert(int lineIndex, int cp, Document doc) {
			int lastLineIndex = doc.LinesCount - 1;
			int endLine = lineIndex + lastLineIndex;
			int lastLineLength = doc.Lines[lastLineIndex].Text.Length;
			int endLinePos = doc.LinesCount > 1 ? lastLineLength : cp + lastLineLength;
			OwnerCore.UndoManager.PushReplaceState(doc, lineIndex, cp, endLine, endLinePos);
		}
		#endregion
	}
}
