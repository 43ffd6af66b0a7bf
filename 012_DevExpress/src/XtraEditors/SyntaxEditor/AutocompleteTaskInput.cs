/*
 * Carries the inputs for one autocompletion query: the line text, its line and character position,
 * the query mode, a highlighting result and a cancellation token.
 */
using System.Threading;

namespace DevExpress.XtraEditors.SyntaxEditor {
	class AutocompleteTaskInput {
		public string InputLine { get; set; }
		public CancellationToken Token { get; set; }
		public int LineIndex { get; set; }
		public int CharIndex { get; set; }
		public AutocompleteQueryMode Mode { get; set; }
		public HighlightResult Highlight { get; set; }
	}
}
