/*
 * Holds a word and the index where it starts, for autocompletion.
 */
namespace DevExpress.XtraEditors.SyntaxEditor {
	class AutocompleteContext {
		public string Word { get; set; }
		public int WordStartIndex { get; set; }
	}
}
