/*
 * Holds one autocompletion keyword string, fixed at construction, with two settable boolean
 * options.
 */
namespace DevExpress.XtraEditors.SyntaxEditor {
	class AutocompleteKeyword {
		public AutocompleteKeyword(string keyword) {
			Keyword = keyword;
		}
		public string Keyword { get; }
		public bool StrictLetterCase { get; set; }
		public bool QuoteWhitespace { get; set; }
	}
}
