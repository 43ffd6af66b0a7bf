/*
 * Gives a SyntaxEdit CSS autocomplete and brace-aware indentation. GetContextUnderCaret merges the
 * CSS highlighter's property/value position with the base word under the caret. QueryPopupItems
 * then offers either property names or that property's registered values. On Enter, ProcessNewLine
 * computes indentation and may cache a caret position that UpdateCaretPositionAfterNewLine
 * consumes once. Typing '}' moves the brace to column 0, and accepting a property inserts ': ;'
 * and reopens the popup.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using DevExpress.Utils;
using DevExpress.Utils.Html.Internal;
using DevExpress.XtraEditors.TextEditController.InputHandler;
using DevExpress.XtraEditors.TextEditController.Caret;
namespace DevExpress.XtraEditors.SyntaxEditor {
	class CssAutocompleteHandler : AutocompleteHandlerBase {
		/// <summary>
		/// Property suggestions, built once in the constructor and reused by every query.
		/// </summary>
		readonly List<CssAutocompleteKeyword> _properties = new List<CssAutocompleteKeyword>();
		public CssAutocompleteHandler(SyntaxEdit ownerEdit)
			: base(ownerEdit) {
			foreach (string p in DxHtmlKeywordsLists.CssProperties)
				_properties.Add(new CssAutocompleteKeyword(p, CssAutocompleteKeywordType.Property));
		}
		/// <summary>
		/// Hyphens count as word characters, so background-color is matched and replaced as one
		/// word.
		/// </summary>
		protected override bool IsWordSeparator(char c) {
			if (c == '-')
				return false; 
			return base.IsWordSeparator(c);
		}
		CssMarkupHighlighter Highlighter { get { return OwnerEdit.Highlighter as CssMarkupHighlighter; } }
		protected override AutocompleteContext GetContextUnderCaret(AutocompleteTaskInput input) {
			CssHighlightResult res = input.Highlight as CssHighlightResult;
			CssAutocompleteContext ctx1 = Highlighter.GetAutocompleteContext(res, EditController.Caret.State.LineIndex, input.CharIndex);
			AutocompleteContext ctx2 = base.GetContextUnderCaret(input);
			// No property at the caret gives an empty context, whose null Attribute makes
			// QueryPopupItems return null; otherwise the word and its start index come from the
			// base context.
			if (ctx1 == null || ctx1.Attribute == null)
				return new CssAutocompleteContext();
			ctx1.Word = ctx2.Word;
			ctx1.WordStartIndex = ctx2.WordStartIndex;
			return ctx1;
		}
		protected override IEnumerable<AutocompleteKeyword> QueryPopupItems(AutocompleteContext ctx) {
			CssAutocompleteContext cssCtx = (CssAutocompleteContext)ctx;
			if (cssCtx.Attribute == null)
				return null;
			// A null Value means the caret is on a property name: all names for an empty word,
			// else those starting with it.
			if (cssCtx.Value == null) {
				if (string.IsNullOrEmpty(ctx.Word))
					return _properties;
				else
					return GetStartsWithItems(ctx, _properties);
			} else {
				ValueSet valueSet;
				// Properties missing from the lookup, which is keyed by lowercase name, give no
				// popup.
				if (DxHtmlIntellisense.CssKeywordsAndValues.TryGetValue(cssCtx.Attribute.ToLowerInvariant(), out valueSet)) {
					bool valueSetsExist = valueSet.AllowedValueSets.Count > 0;
					string actualValue = cssCtx.Word ?? string.Empty;
					string lowerValue = actualValue;
					// An empty word matches every value, since any string starts with the empty
					// string.
					if (string.IsNullOrEmpty(lowerValue) || !valueSetsExist) {
						List<CssAutocompleteKeyword> res = new List<CssAutocompleteKeyword>();
						foreach (IntellisenceValue v in valueSet.Values)
							if (v.Text.StartsWithInvariantCultureIgnoreCase(lowerValue))
								res.Add(
									new CssAutocompleteKeyword(v.Text, CssAutocompleteKeywordType.Value) { StrictLetterCase = true, QuoteWhitespace = valueSet.QuoteWhitespace }
								);
						return res;
					} else {
						// With nested allowed sets present, combined values are skipped and prefix
						// matches from those sets are added instead.
						List<CssAutocompleteKeyword> res = new List<CssAutocompleteKeyword>();
						foreach (IntellisenceValue v in valueSet.Values)
							if (!v.IsCombined && v.Text.StartsWithInvariantCultureIgnoreCase(lowerValue))
								res.Add(new CssAutocompleteKeyword(v.Text, CssAutocompleteKeywordType.Value) { StrictLetterCase = true, QuoteWhitespace = valueSet.QuoteWhitespace });
						FillAllowedValueSets(res, valueSet.AllowedValueSets, cssCtx.Word);
						return res;
					}
				}
				return null;
			}
		}
		/// <summary>
		/// Walks nested sets depth-first; a value is added only if no keyword with identical text
		/// is already in the result, so a value shared by several sets appears once.
		/// </summary>
		void FillAllowedValueSets(List<CssAutocompleteKeyword> result, List<ValueSet> valueSets, string actualValue) {
			if (valueSets == null)
				return;
			foreach (ValueSet valueSet in valueSets) {
				foreach (IntellisenceValue item in valueSet.Values)
					if (item.Text.StartsWithInvariantCultureIgnoreCase(actualValue)) {
						if (!result.Any(x => string.Equals(x.Keyword, item.Text)))
							result.Add(
								new CssAutocompleteKeyword(item.Text, CssAutocompleteKeywordType.Value) { StrictLetterCase = true, QuoteWhitespace = valueSet.QuoteWhitespace }
							);
					}
				FillAllowedValueSets(result, valueSet.AllowedValueSets, actualValue);
			}
		}
		/// <summary>
		/// Builds the new-line text on Enter: the leading whitespace before the caret plus one tab
		/// per unclosed '{' before it. An unmatched '}' after the caret adds a line break and
		/// caches the caret at the end of the indent on the next line. Example: for 'a {}' with the
		/// caret between the braces, balance is 1, so the result is a tab and a newline, with the
		/// caret cached at column 1.
		/// </summary>
		protected internal override string ProcessNewLine(Document document, CaretState caret) {
			string curLine = document.Lines[caret.LineIndex].Text;
			int length = curLine.Length;
			bool indentBoundary = true;
			int balance = 0;
			int leadingCharIndex = Math.Min(length, caret.GetLeadingCharIndex());
			string newLine = string.Empty;
			for (int i = 0; i < leadingCharIndex; i++) {
				char c = curLine[i];
				if (indentBoundary) {
					if (char.IsWhiteSpace(c)) {
						newLine += c;
						continue;
					} else
						indentBoundary = false;
				}
				if (c == '{')
					balance++;
				else if (c == '}') {
					// A '}' closing nothing before the caret strips tabs from the copied indent
					// and stops the scan; '\t}' with the caret at the end gives an empty result.
					if (balance == 0) {
						for (int j = 0; j < newLine.Length; j++)
							if (newLine[j] == '\t')
								newLine = newLine.Remove(j--, 1);
						break;
					} else
						balance--;
				}
			}
			bool extraIndent = balance > 0;
			for (int i = 0; i < balance; i++)
				newLine += "\t";
			balance = 0;
			for (int i = leadingCharIndex; i < length; i++) {
				char c = curLine[i];
				if (c == '{')
					balance++;
				else if (c == '}') {
					// An unmatched '}' after the caret with nothing left open returns an empty
					// string.
					if (balance == 0) {
						if (!extraIndent)
							return string.Empty;
						CachedCaretPosition = new Point(newLine.Length, caret.LineIndex + 1);
						newLine += Environment.NewLine;
						break;
					} else
						balance--;
				}
			}
			return newLine;
		}
		Point? CachedCaretPosition { get; set; }
		/// <summary>
		/// The cached position is applied once and then cleared, so later new lines use the base
		/// behavior.
		/// </summary>
		protected internal override bool UpdateCaretPositionAfterNewLine(DevExpress.XtraEditors.TextEditController.Caret.CaretState state) {
			if (CachedCaretPosition.HasValue) {
				state.LineIndex = CachedCaretPosition.Value.Y;
				state.CharIndex = CachedCaretPosition.Value.X;
				CachedCaretPosition = null;
				return true;
			}
			return base.UpdateCaretPositionAfterNewLine(state);
		}
		/// <summary>
		/// After base insertion, the brace at leadingCharIndex - 1 goes to column 0: a line break
		/// is inserted before it if other text precedes it, else the whitespace before it is
		/// removed; the caret lands just after the brace.
		/// </summary>
		protected internal override void ProcessChar(Document document, CaretState caret, char ch) {
			base.ProcessChar(document, caret, ch);
			if (ch == '}') {
				int line = caret.LineIndex;
				int leadingCharIndex = caret.GetLeadingCharIndex();
				string curLine = document.Lines[line].Text;
				bool hasNonWhitespaceIndent = false;
				for (int i = 0; i < leadingCharIndex - 1; i++)
					if (!char.IsWhiteSpace(curLine[i])) {
						hasNonWhitespaceIndent = true;
						break;
					}
				if (hasNonWhitespaceIndent) {
					string enter = Environment.NewLine;
					Document toAdd = new Document(document.Owner);
					toAdd.SetText(enter, true, false);
					document.Insert(line, leadingCharIndex - 1, toAdd);
					caret.LineIndex = line + 1;
				} else
					document.RemoveString(line, 0, line, leadingCharIndex - 1, true);
				caret.CharIndex = 1;
				document.Owner.OnDocumentTextChanged();
			}
		}
		/// <summary>
		/// Accepting a property with no colon following inserts ': ;', puts the caret before ';'
		/// and forces a query for values, so 'color' becomes 'color: ;' with the caret ready for a
		/// value.
		/// </summary>
		protected override void ApplySelectedItem(AutocompleteContext ctx, AutocompleteKeyword kw) {
			base.ApplySelectedItem(ctx, kw);
			CssAutocompleteKeyword cssKW = kw as CssAutocompleteKeyword;
			if (cssKW.Type == CssAutocompleteKeywordType.Property) {
			var input = EditController.InputHandler;
				int indent = EditController.Caret.State.GetLeadingCharIndex();
				int lineIndex = EditController.Caret.State.LineIndex;
				if(EditController.Document.Lines.Count >  lineIndex && !HasColonAfterCursor(EditController.Document.Lines[lineIndex].Text, indent)) {
				input.Insert(": ;");
				EditController.Caret.State.SetCharIndex(EditController.Caret.State.GetLeadingCharIndex() - 1, false);
				StartUpdate(AutocompleteQueryMode.Forced);
			}
			}
		}
		/// <summary>
		/// True only when the first non-whitespace character from cursorPos onward is ':'.
		/// </summary>
		bool HasColonAfterCursor(string line, int cursorPos) {
			for (int i = cursorPos; i < line.Length; i++) {
				if (!Char.IsWhiteSpace(line[i]))
					return line[i] == ':';
			}
			return false;
		}
	}
}
