/*
 * Highlights criteria expressions by tokenizing them with CriteriaLexerTokenHelper. Process colors
 * column operands, column constants and function names. HighlightCursor separately finds the
 * parenthesis under the caret and its partner and tints both with a background. The token list
 * built by Process is kept on the result and reused by the caret matching. The match is cached in
 * CursorState per caret position.
 */
namespace DevExpress.XtraEditors.SyntaxEditor {
	using System;
	using System.Collections;
	using System.Collections.Generic;
	using System.Drawing;
	using DevExpress.Data;
	using DevExpress.Data.Filtering.Helpers;
	using DevExpress.Data.Utils.ServiceModel;
	using DevExpress.LookAndFeel;
	using DevExpress.Skins;
	using DevExpress.Utils.Localization.Internal;
	using DevExpress.XtraEditors.TextEditController.Caret;
	using TextBlockPaintStyle = TextEdit.TextBlockPaintStyle;

	/// <summary>
	/// A token placed at a line and column. Length comes from the token.
	/// </summary>
	public class ExpressionHighlightElement {
		public CriteriaLexerToken Token { get; set; }
		public int LineIndex { get; set; }
		public int ColumnIndex { get; set; }
		public int Length { get { return Token.Length; } }
	}

	/// <summary>
	/// The matched parenthesis pair plus the caret line and char index it was computed for, so an
	/// unmoved caret reuses it.
	/// </summary>
	public class ExpressionHighlightTagState {
		public ExpressionHighlightElement Open { get; set; }
		public ExpressionHighlightElement Close { get; set; }
		public int LineIndex { get; set; }
		public int CharIndex { get; set; }
	}

	public class ExpressionHighlightResult : HighlightResult {
		public CriteriaLexerTokenHelper Tokenizer { get; set; }
		public ExpressionHighlightTagState CursorState { get; set; }
	}

	public class ExpressionHighlighter : SyntaxHighlighterBase {
		public ExpressionHighlighter(SyntaxEdit owner) : base(owner) { }
		/// <summary>
		/// Stores DXSkinColors entries directly without resolving them against laf.
		/// </summary>
		public override void UpdateColors(UserLookAndFeel laf) {
			Color question = DXSkinColors.ForeColors.Question, critical = DXSkinColors.ForeColors.Critical, warning = DXSkinColors.ForeColors.Warning, constant = DXSkinColors.ForeColors.Information;
			ColorOpenTag = question;
			ColorSeparator = question;
			ColorCloseTag = question;
			ColorConstant = constant;
			ColorProperty = warning;
			ColorFunction = question;
			ColorError = critical;
			ColorComment = DXSkinColors.ForeColors.DisabledText;
		}

		protected Color ColorOpenTag { get; private set; }
		protected Color ColorSeparator { get; private set; }
		protected Color ColorCloseTag { get; private set; }
		protected Color ColorConstant { get; private set; }
		protected Color ColorProperty { get; private set; }
		protected Color ColorFunction { get; private set; }
		protected Color ColorError { get; private set; }
		protected Color ColorComment { get; private set; }
		public override HighlightResult Process(object st) {
			var input = st as HighlightTaskInput;
			string str = input.InputText;
			var cancelToken = input.Token;
			// Cancellation here throws instead of returning null.
			cancelToken.ThrowIfCancellationRequested();
			var result = new ExpressionHighlightResult();
			result.Lines = StringHelper.SplitToLines(str);
			var tokenizer = new CriteriaLexerTokenHelper(str);
			result.Tokenizer = tokenizer;
			for(int i = 0; i < tokenizer.TokenList.Count; i++) {
				CriteriaLexerToken token = tokenizer.TokenList[i];
				// Only operands, constants and function operators get captures. Other token types
				// stay uncolored.
				switch(token.TokenType) {
					case TokenType.ColumnOperand:
						AddCapture(result, str, token, ColorProperty);
						break;
					case TokenType.ColumnConstant:
						AddCapture(result, str, token, ColorConstant);
						break;
					case TokenType.FunctionOperator:
						AddCapture(result, str, token, ColorFunction);
						break;
				}
				cancelToken.ThrowIfCancellationRequested();
			}
			cancelToken.ThrowIfCancellationRequested();
			return result;
		}
		void AddCapture(HighlightResult result, string text, CriteriaLexerToken token, Color color) {
			AddCapture(result, text, token.Position, token.Length, color, Color.Empty);
		}

		internal override void HighlightCursor(TextEditCustomHighlightTextEventArgs e, CaretState caretState) {
			var highlight = Highlight as ExpressionHighlightResult;
			// Nothing to match without a tokenized result.
			if(highlight == null || highlight.Tokenizer == null || highlight.Tokenizer.TokenList.Count == 0) return;
			int leadingCharIndex = caretState.GetLeadingCharIndex();
			EnsureCursorHighlight(highlight, caretState.LineIndex, leadingCharIndex);
			var open = highlight.CursorState != null ? highlight.CursorState.Open : null;
			var close = highlight.CursorState != null ? highlight.CursorState.Close : null;
			// Each half is painted only when the line being drawn holds it, so a pair split across
			// lines is painted in two calls. The tint is ColorProperty at alpha 60.
			if(open != null && open.LineIndex == e.LineIndex) {
				e.HighlightRange(open.ColumnIndex, open.Length, (block) => {
					block.BackColor = System.Drawing.Color.FromArgb(60, ColorProperty);
				});
			}
			if(close != null && close.LineIndex == e.LineIndex) {
				e.HighlightRange(close.ColumnIndex, close.Length, (block) => {
					block.BackColor = System.Drawing.Color.FromArgb(60, ColorProperty);
				});
			}
		}
		void EnsureCursorHighlight(ExpressionHighlightResult highlight, int lineIndex, int charIndex) {
			if(highlight == null || highlight.Tokenizer == null) return;
			var tokenizer = highlight.Tokenizer;
			ExpressionHighlightTagState state = highlight.CursorState;
			// The cached pair is still valid for this caret position. Any other position clears it
			// before searching again.
			if(state != null && state.LineIndex == lineIndex && state.CharIndex == charIndex) return;
			highlight.CursorState = null;
			// Turns the caret's line and char into an absolute offset for FindToken.
			int position = OwnerEdit.EditController.Document.GetNormalizedOffset(lineIndex) + charIndex;
			CriteriaLexerToken token = tokenizer.FindToken(position);
			if(token == null) return;
			// Only a parenthesis under the caret is matched. With no partner, CursorState stays
			// null.
			if(token.TokenType == TokenType.CloseParenthesis || token.TokenType == TokenType.OpenParenthesis) {
				var parenthesis = GetParenthesisTuple(token, tokenizer);
				if(parenthesis == null) return;
				state = new ExpressionHighlightTagState();
				if(token.TokenType == TokenType.OpenParenthesis && parenthesis != null) {
					// The column is the token's offset minus the start of the line containing it.
					int columnIndex = token.Position - highlight.Lines[StringHelper.LineFromPos(highlight.Lines, token.Position)].StartIndex ;
					state.Open = new ExpressionHighlightElement() { Token = token, ColumnIndex = columnIndex, LineIndex = lineIndex};
					// FindToken is given one past the partner's start position.
					var closeToken = tokenizer.FindToken(parenthesis.Item2 + 1);
					int closeLineIndex = StringHelper.LineFromPos(highlight.Lines, closeToken.Position);
					columnIndex = closeToken.Position - highlight.Lines[closeLineIndex].StartIndex;
					state.Close = new ExpressionHighlightElement() { Token = closeToken, ColumnIndex = columnIndex, LineIndex = closeLineIndex};
				}
				if(token.TokenType == TokenType.CloseParenthesis && parenthesis != null) {
					var openToken = tokenizer.FindToken(parenthesis.Item2 + 1);
					int openLineIndex = StringHelper.LineFromPos(highlight.Lines, openToken.Position);
					int columnIndex = openToken.Position - highlight.Lines[openLineIndex].StartIndex;
					state.Open = new ExpressionHighlightElement() { Token = openToken, ColumnIndex = columnIndex, LineIndex = openLineIndex };
					columnIndex = token.Position - highlight.Lines[StringHelper.LineFromPos(highlight.Lines, token.Position)].StartIndex;
					state.Close = new ExpressionHighlightElement() { Token = token, ColumnIndex = columnIndex, LineIndex = lineIndex };
				}
				state.LineIndex = lineIndex;
				state.CharIndex = charIndex;
				highlight.CursorState = state;
			}
		}

		/// <summary>
		/// Scans outward from token one neighbor at a time, backward for ')' and forward for '('.
		/// Nested parentheses of the same kind are pushed and popped off a stack. For "(a(b))" from
		/// the first '(', the inner '(' is pushed, the first ')' pops it, and the second ')' is the
		/// match. Returns the initial and partner positions, or null if unmatched.
		/// </summary>
		Tuple<int, int> GetParenthesisTuple(CriteriaLexerToken token, CriteriaLexerTokenHelper helper) {
			if(token == null) return null;
			var initialToken = token;
			Stack<int> parenthesis = new Stack<int>();
			TokenType searchForType = initialToken.TokenType == TokenType.CloseParenthesis ? TokenType.OpenParenthesis : TokenType.CloseParenthesis;
			// Searching backward starts from the token start, forward from its end.
			while((token = helper.GetNeighborToken(initialToken.TokenType == TokenType.CloseParenthesis ? token.Position : token.PositionEnd, initialToken.TokenType == TokenType.CloseParenthesis)) != null) {
				if(token.TokenType == initialToken.TokenType) {
					parenthesis.Push(token.Position);
					continue;
				}
				if(token.TokenType == searchForType) {
					if(parenthesis.Count > 0) parenthesis.Pop();
					else return new Tuple<int, int>(initialToken.Position, token.Position);
				}
			}
			return null;
		}
	}
}
