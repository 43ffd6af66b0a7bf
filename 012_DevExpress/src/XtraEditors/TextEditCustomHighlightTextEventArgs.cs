/*
 * Carries one line of editor text to a highlight handler and collects the blocks that restyle
 * ranges of that line. HighlightRange clips a given range to the line. HighlightRanges and
 * HighlightWords search the line for a string. All three end in AddBlockCore, which keeps Blocks
 * ordered and non-overlapping by splitting existing blocks at range edges and applying the
 * settings only to the pieces the range covers. Blocks is created on first use, and SetBlocks
 * replaces the whole list.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
namespace DevExpress.XtraEditors {
	public class TextEditCustomHighlightTextEventArgs : EventArgs {
		List<TextEdit.Block> blocks;
		public TextEditCustomHighlightTextEventArgs(int lineIndex, string text, int startIndex, bool isMonospaceFont) {
			LineIndex = lineIndex;
			Text = text;
			TextPosition = startIndex;
			IsMonospaceFont = isMonospaceFont;
		}
		public int LineIndex { get; }
		public int TextPosition { get; }
		public string Text { get; }
		internal bool IsMonospaceFont { get; }
		public void HighlightRange(int startIndex, int length, Color foreColor) {
			HighlightRange(startIndex, length, block => {
				block.ForeColor = foreColor;
			});
		}
		public void HighlightRange(int startIndex, int length, Color foreColor, Color backColor) {
			HighlightRange(startIndex, length, block => {
				block.ForeColor = foreColor;
				block.BackColor = backColor;
			});
		}
		/// <summary>
		/// A start at or past the line end adds nothing, and a range running past the end is cut.
		/// For a 10-character line, start 8 with length 5 becomes length 2. A negative start is
		/// trimmed later in AddBlockCore.
		/// </summary>
		public void HighlightRange(int startIndex, int length, Action<TextEdit.Block> settings) {
			int textLength = Text.Length;
			if(startIndex >= textLength)
				return;
			if(startIndex + length > textLength)
				length = textLength - startIndex;
			AddBlockCore(startIndex, length, settings);
		}
		public void HighlightRanges(string text, Color foreColor, CompareOptions options = CompareOptions.IgnoreCase) {
			HighlightRanges(text, block => {
				block.ForeColor = foreColor;
			}, options);
		}
		public void HighlightRanges(string text, Color foreColor, Color backColor, CompareOptions options = CompareOptions.IgnoreCase) {
			HighlightRanges(text, block => {
				block.ForeColor = foreColor;
				block.BackColor = backColor;
			}, options);
		}
		public void HighlightRanges(string text, Action<TextEdit.Block> settings, CompareOptions options = CompareOptions.IgnoreCase) {
			HighlightRanges(text, settings, options, false);
		}
		public void HighlightWords(string text, Color foreColor, CompareOptions options = CompareOptions.IgnoreCase) {
			// The back color is set to Color.Empty rather than left unchanged.
			HighlightWords(text, foreColor, Color.Empty, options);
		}
		public void HighlightWords(string text, Color foreColor, Color backColor, CompareOptions options = CompareOptions.IgnoreCase) {
			HighlightRanges(text, block => {
				block.ForeColor = foreColor;
				block.BackColor = backColor;
			}, options, true);
		}
		public void HighlightWords(string text, Action<TextEdit.Block> settings, CompareOptions options = CompareOptions.IgnoreCase) {
			HighlightRanges(text, settings, options, true);
		}
		/// <summary>
		/// An empty search string adds nothing. After a match, the search resumes past it, so
		/// matches never overlap.
		/// </summary>
		void HighlightRanges(string text, Action<TextEdit.Block> settings, CompareOptions options, bool hightLightWords) {
			int length = text.Length;
			if(length == 0)
				return;
			string source = Text;
			int sourceLength = source.Length;
			CompareInfo compareInfo = CultureInfo.CurrentCulture.CompareInfo;
			int index = GetIndexOf(compareInfo, source, text, 0, options);
			while(index != -1) {
				if(hightLightWords) {
					// In word mode a match must be bounded by the line edges or by whitespace,
					// separator or punctuation characters. Otherwise the search retries one
					// character later. Searching for "cat" in "concat cat" skips index 3, which
					// follows 'n', and highlights index 7.
					if(index > 0 && !IsWordEndChar(source[index - 1])) {
						index = GetIndexOf(compareInfo, source, text, index + 1, options);
						continue;
					}
					if(index + length < sourceLength && !IsWordEndChar(source[index + length])) {
						index = GetIndexOf(compareInfo, source, text, index + 1, options);
						continue;
					}
				}
				AddBlockCore(index, length, settings);
				index = GetIndexOf(compareInfo, source, text, index + length, options);
			}
		}
		bool IsWordEndChar(char ch) {
			return char.IsWhiteSpace(ch) || char.IsSeparator(ch) || char.IsPunctuation(ch);
		}
		int GetIndexOf(CompareInfo compareInfo, string source, string text, int startIndex, CompareOptions options) {
			int index = compareInfo.IndexOf(source, text, startIndex, options);
			// A search that fails under the current culture is repeated with invariant culture
			// comparison.
			return index < 0 ? CultureInfo.InvariantCulture.CompareInfo.IndexOf(source, text, startIndex, options) : index;
		}
		TextEdit.Block CreateBlock(int startIndex, int length, Action<TextEdit.Block> settings) {
			TextEdit.Block block = new TextEdit.Block(startIndex, length);
			if(settings != null)
				settings(block);
			return block;
		}
		/// <summary>
		/// The new piece copies the owner's settings, so a split keeps the existing look on the
		/// part outside the new range.
		/// </summary>
		TextEdit.Block CreateBlock(int startIndex, int length, TextEdit.Block owner, Action<TextEdit.Block> settings) {
			TextEdit.Block block = new TextEdit.Block(startIndex, length);
			block.Assign(owner);
			if(settings != null)
				settings(block);
			return block;
		}
		void AddBlockCore(int startIndex, int length, Action<TextEdit.Block> settings) {
			// A negative start is clipped to 0 by shortening the range. Start -2 with length 5
			// becomes start 0 with length 3.
			if(startIndex < 0) {
				length += startIndex;
				startIndex = 0;
			}
			int count = Blocks.Count;
			int endIndex = startIndex + length;
			if(count == 0) {
				Blocks.Add(CreateBlock(startIndex, length, settings));
				return;
			}
			// For monospace text, a range lying wholly before the first block or after the last
			// one is added without walking the list.
			if(IsMonospaceFont && count > 0) {
				if(endIndex < Blocks[0].StartIndex) {
					Blocks.Insert(0, CreateBlock(startIndex, length, settings));
					return;
				}
				if(startIndex > Blocks[count - 1].EndIndex) {
					Blocks.Add(CreateBlock(startIndex, length, settings));
					return;
				}
			}
			// Each pass either inserts the uncovered gap before a block, splits a block at the
			// range start, or applies the settings to a block the range covers. Take an existing
			// block 5..10 and add 3..7. First 3..5 is inserted, then the old block is cut to 5..7
			// and restyled, and 7..10 keeps the old settings.
			for(int i = 0; i < count; i++) {
				// The range has been fully placed.
				if(endIndex <= startIndex)
					return;
				TextEdit.Block block = Blocks[i];
				int blockStartIndex = block.StartIndex;
				int blockLength = block.Length;
				if(startIndex < blockStartIndex + blockLength) {
					if(startIndex < blockStartIndex) {
						int availableLength = Math.Min(endIndex, blockStartIndex) - startIndex;
						Blocks.Insert(i, CreateBlock(startIndex, availableLength, settings));
						startIndex = blockStartIndex;
						// The inserted block shifts the list, so the next pass meets the same
						// existing block again, now with startIndex at its start.
						count++;
					} else if(startIndex > blockStartIndex) {
						int availableLength = blockLength - startIndex + blockStartIndex;
						block.Length = blockLength - availableLength;
						Blocks.Insert(i + 1, CreateBlock(startIndex, availableLength, block, null));
						count++;
					} else {
						if(endIndex >= blockStartIndex + blockLength) {
							startIndex = blockStartIndex + blockLength;
							if(settings != null)
								settings(block);
						} else {
							int availableLength = blockLength - endIndex + startIndex;
							block.Length = blockLength - availableLength;
							Blocks.Insert(i + 1, CreateBlock(startIndex + block.Length, availableLength, block, null));
							if(settings != null)
								settings(block);
							return;
						}
					}
				}
			}
			// Whatever part of the range lies beyond the last block is appended.
			if(endIndex > startIndex)
				Blocks.Add(CreateBlock(startIndex, endIndex - startIndex, settings));
		}
		internal List<TextEdit.Block> Blocks {
			get {
				if(blocks == null)
					blocks = new List<TextEdit.Block>();
				return blocks;
			}
		}
		internal void SetBlocks(List<TextEdit.Block> blocks) {
			this.blocks = blocks;
		}
	}
}
