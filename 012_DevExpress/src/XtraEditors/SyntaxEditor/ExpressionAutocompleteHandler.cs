/*
 * Provides autocomplete for an expression editor. GetContextUnderCaret asks the provider of the
 * ExpressionEditorContext set through SetExpressionContext for items at the caret's absolute text
 * offset. QueryPopupItems turns those items into case-strict keywords, filtered by the typed
 * word's prefix. Without a context, no items are offered.
 */
using System.Collections.Generic;
using DevExpress.Data.Controls.ExpressionEditor;
namespace DevExpress.XtraEditors.SyntaxEditor {
	class ExpressionAutocompleteContext : AutocompleteContext {
		/// <summary>
		/// Items from the provider; null when no ExpressionEditorContext is set, which yields an
		/// empty list.
		/// </summary>
		public IEnumerable<AutoCompleteItem> Items { get; set; }
	}
	class ExpressionAutocompleteKeyword : AutocompleteKeyword {
		public ExpressionAutocompleteKeyword(string keyword, AutoCompleteItemKind kind) : base(keyword) {
			ItemKind = kind;
		}
		public AutoCompleteItemKind ItemKind { get; set; }
	}
	class ExpressionAutocompleteHandler : AutocompleteHandlerBase {
		public ExpressionAutocompleteHandler(SyntaxEdit ownerEdit) : base(ownerEdit) {
		}
		public void SetExpressionContext(ExpressionEditorContext ctx) { Context = ctx; }
		public ExpressionEditorContext Context { get; private set; }
		ExpressionHighlighter Highlighter { get { return OwnerEdit.Highlighter as ExpressionHighlighter; } }
		protected override AutocompleteContext GetContextUnderCaret(AutocompleteTaskInput input) {
			AutocompleteContext ctx = base.GetContextUnderCaret(input);
			ExpressionAutocompleteContext ctx2 = new ExpressionAutocompleteContext();
			ctx2.Word = ctx.Word;
			if (Context == null)
				return ctx2;
			var caret = OwnerEdit.EditController.Caret.State;
			// Absolute offset: the normalized start offset of the caret line plus the caret's
			// index within it, passed to the provider together with the whole editor text.
			int cursorIndex = OwnerEdit.EditController.Document.GetNormalizedOffset(caret.LineIndex) + caret.GetLeadingCharIndex();
			ctx2.Items = Context.AutoCompleteItemsProvider.GetAutoCompleteItems(OwnerEdit.Text, cursorIndex);
			return ctx2;
		}
		protected override IEnumerable<AutocompleteKeyword> QueryPopupItems(AutocompleteContext ctx) {
			ExpressionAutocompleteContext ctx1 = ctx as ExpressionAutocompleteContext;
			List<ExpressionAutocompleteKeyword> result = new List<ExpressionAutocompleteKeyword>();
			if (ctx1.Items != null)
				foreach (AutoCompleteItem item in ctx1.Items)
					result.Add(new ExpressionAutocompleteKeyword(item.Value, item.ItemKind) { StrictLetterCase = true });
			return GetFilteredItems(ctx, result);
		}
		/// <summary>
		/// An empty word keeps every item; otherwise only those starting with it remain.
		/// </summary>
		IEnumerable<AutocompleteKeyword> GetFilteredItems(AutocompleteContext ctx, IEnumerable<AutocompleteKeyword> source) {
			if (!string.IsNullOrEmpty(ctx.Word))
				return GetStartsWithItems(ctx, source);
			return source;
		}
	}
}
