/*
 * Carries an autocompletion query's outcome: its position, its mode and the word context found.
 */
namespace DevExpress.XtraEditors.SyntaxEditor {
	class AutocompleteTaskResult {
		public int LineIndex { get; set; }
		public int CharIndex { get; set; }
		public AutocompleteContext Context { get; set; }
		public AutocompleteQueryMode Mode { get; set; }
	}
}
