/*
 * Describes the word being edited at a character index within one line. A handler can return a
 * suggestion array in CustomSource and set Handled.
 */
using System;
namespace DevExpress.XtraEditors {
	public class TextEditCustomizeAutoCompleteSourceEventArgs : EventArgs {
		public TextEditCustomizeAutoCompleteSourceEventArgs(int lineIndex, int charIndex, string lineText, string editingWord) {
			LineIndex = lineIndex;
			CharIndex = charIndex;
			LineText = lineText;
			EditingWord = editingWord;
		}
		public string EditingWord { get; private set; }
		public string LineText { get; private set; }
		public int CharIndex { get; private set; }
		public int LineIndex { get; private set; }
		public string[] CustomSource { get; set; }
		public bool Handled { get; set; }
	}
}
