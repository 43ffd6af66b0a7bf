/*
 * Wraps the selected text, or the caret line's text, in block comment markers, and removes such
 * markers again. CommentHandler does all the work, and subclasses only supply the opening and
 * closing strings. Commenting finds the region with GetSelectedRegion and inserts the opening
 * marker before the closing one. It then marks the touched lines dirty, moves the last line's
 * selection and the caret past the inserted text, and raises the document-changed notification.
 * Uncommenting scans for marker pairs and removes them, calling CheckLineSelectionAfterRemove
 * after each removal so the selection and caret stay on the same characters.
 */
using DevExpress.XtraEditors.TextEditController.InputHandler;
using System;
using System.Collections.Generic;
using System.Linq;
using DevExpress.XtraEditors.TextEditController.Caret;

namespace DevExpress.XtraEditors.SyntaxEditor {
    public abstract class CommentHandler {
        SyntaxEdit OwnerEdit { get; }
        protected abstract string OpenBlockCommentString { get; }
        protected abstract string CloseBlockCommentString { get; }
        public CommentHandler(SyntaxEdit owner) {
            OwnerEdit = owner;
        }
        protected internal virtual void Uncomment() {
            ProcessUncommentCore();
        }
        protected internal virtual void Comment() {
            ProcessCommentCore();
        }
        protected void ProcessCommentCore() {
            int openBlockCommentLength = OpenBlockCommentString.Length;
            int closeBlockCommnetLength = CloseBlockCommentString.Length;
            SyntaxEditController controller = OwnerEdit.EditController;
            GetSelectedRegion(controller, out var lineIndex, out var lastLineIndex, out var startIndex, out var endIndex);
            if (lineIndex == lastLineIndex) {
                if (startIndex < endIndex)
                    endIndex += openBlockCommentLength;
                else
                    return;
            }
            StartComment(lineIndex, startIndex);
            EndComment(lastLineIndex, endIndex);
            for(int i = lineIndex; i <= lastLineIndex; i++) {
                controller.Document.Lines[i].IsDirty = true;
            }
            CaretState caretState = controller.Caret.State;
            DocumentLine lastLine = controller.Document.Lines[lastLineIndex];
            // A negative SelectionLength means the selection runs backward from SelectionStart.
            // Moving the start right by the closing marker's length, while growing the length by
            // the same amount, keeps the left end fixed and takes the right end past the marker. A
            // forward selection only grows, and the caret goes to its new end.
            if (lineIndex != lastLineIndex) {
                if (lastLine.SelectionLength < 0) {
                    lastLine.SelectionStart += closeBlockCommnetLength;
                    lastLine.SelectionLength -= closeBlockCommnetLength;
                }
                else {
                    lastLine.SelectionLength += closeBlockCommnetLength;
                    caretState.CharIndex = lastLine.SelectionStart + lastLine.SelectionLength;
                }
            }
            else {
                // On a single line both markers land at or before the selection's right end, so
                // that end moves right by both lengths, with the same signed handling as above.
                if (lastLine.SelectionLength > 0) {
                    lastLine.SelectionLength += closeBlockCommnetLength + openBlockCommentLength;
                    caretState.CharIndex = lastLine.SelectionStart + lastLine.SelectionLength;
                }
                else {
                    lastLine.SelectionStart += closeBlockCommnetLength + openBlockCommentLength;
                    lastLine.SelectionLength -= closeBlockCommnetLength + openBlockCommentLength;
                }
            }
            controller.OnDocumentTextChanged();
        }
        void GetSelectedRegion(TextEditController.TextEditController controller, out int startLine, out int endLine, out int startIndex, out int endIndex) {
            CaretState state = controller.Caret.State;
            // Without a selection, the region is the caret line from its first non-whitespace
            // character to its end; for "    x = 1" that is 4 to 9.
            if (!state.ContainsSelection) {
                startLine = endLine = state.LineIndex;
                DocumentLine caretLine = controller.Document.Lines[state.LineIndex];
                startIndex = 0;
                int length = caretLine.Length;
                for(int i = 0; i < length; i++) {
                    if(!Char.IsWhiteSpace(caretLine.Text[i]))
                        break;
                    startIndex++;
                }
                endIndex = length;
            }
            else {
                // Min and Max order the lines, because a selection made upward has its start line
                // below its end line. The start index is then raised to at least the first
                // non-whitespace character of the first line, so the opening marker does not land
                // inside leading indentation. An all-whitespace first line leaves the start index
                // unchanged.
                startLine = Math.Min(state.SelectionStartLine, state.SelectionEndLine);
                endLine = Math.Max(state.SelectionStartLine, state.SelectionEndLine);
                startIndex = controller.InputHandler.GetSelectionStartCharIndex(startLine);
                endIndex = controller.InputHandler.GetSelectionEndCharIndex(endLine);
                DocumentLine line = controller.Document.Lines[startLine];
                for(int i = 0; i < line.Length; i++) {
                    if(!Char.IsWhiteSpace(line.Text[i])) {
                        startIndex = Math.Max(startIndex, i);
                        break;
                    }
                }
            }
        }
        void EndComment(int lineIndex, int charIndex) {
            SyntaxEditController edit = OwnerEdit.EditController;
            Document document = new Document(edit);
            document.SetText(CloseBlockCommentString, true, false);
            edit.Document.Insert(lineIndex, charIndex, document);
            edit.UndoManager.SetCurrentStateType(DocumentStateStatus.Close);
        }
        /// <summary>
        /// The marker text is wrapped in a temporary Document so it can go through Document.Insert.
        /// The undo state is then tagged Open here, and Close in EndComment.
        /// </summary>
        void StartComment(int lineIndex, int charIndex) {
            SyntaxEditController edit = OwnerEdit.EditController;
            Document document = new Document(edit);
            document.SetText(OpenBlockCommentString, true, false);
            edit.Document.Insert(lineIndex, charIndex, document);
            edit.UndoManager.SetCurrentStateType(DocumentStateStatus.Open);
        }
        protected void ProcessUncommentCore() {
            int openBlockCommentLength = OpenBlockCommentString.Length;
            int closeBlockCommnetLength = CloseBlockCommentString.Length;
            SyntaxEditController controller = OwnerEdit.EditController;
            GetSelectedRegion(controller, out var firstLineIndex, out var lastLineIndex, out _, out _);
            string text = OwnerEdit.Text;
            List<DocumentLine> lines = controller.Document.Lines;
            int linesCount = controller.Document.Lines.Count;
            int lineIndex = 0;
            int textIndex = 0;
            while(true) {
                int blockStartIndex = -1, blockStartTextIndex = -1, blockEndIndex = -1, blockEndTextIndex = -1;
                for(; lineIndex < lastLineIndex + 1; lineIndex++) {
                    // textIndex is the search position within the current line and resets to 0 on
                    // each new line. After an opening is found, it points just past that opening,
                    // so the closing search on the same line cannot match inside the opening
                    // marker.
                    int startIndex = lines[lineIndex].Text.IndexOf(OpenBlockCommentString, textIndex);
                    if(startIndex >= 0) {
                        blockStartIndex = lineIndex;
                        blockStartTextIndex = startIndex;
                        textIndex = startIndex + openBlockCommentLength;
                        break;
                    }
                    textIndex = 0;
                }
                if(blockStartIndex == -1)
                    break;
                // Closings are searched up to the end of the document, not only up to the last
                // selected line.
                for(; lineIndex < linesCount; lineIndex++) {
                    int endIndex = lines[lineIndex].Text.IndexOf(CloseBlockCommentString, textIndex);
                    if(endIndex >= 0) {
                        blockEndIndex = lineIndex;
                        blockEndTextIndex = endIndex;
                        textIndex = endIndex;
                        break;
                    }
                    textIndex = 0;
                }
                // An opening with no closing after it is removed on its own, and the scan stops.
                if(blockEndIndex == -1) {
                    controller.Document.Remove(blockStartIndex, blockStartTextIndex, blockStartIndex, blockStartTextIndex + openBlockCommentLength, true, false);
                    CheckLineSelectionAfterRemove(blockStartIndex, blockStartTextIndex, openBlockCommentLength);
                    break;
                }
                else {
                    // A pair that closes before the first selected line is left in place, and the
                    // scan continues from its closing marker.
                    if(blockEndIndex >= firstLineIndex) {
                        controller.Document.Remove(blockStartIndex, blockStartTextIndex, blockStartIndex, blockStartTextIndex + openBlockCommentLength, true, false);
                        CheckLineSelectionAfterRemove(blockStartIndex, blockStartTextIndex, openBlockCommentLength);
                        if(blockStartIndex == blockEndIndex) {
                            blockEndTextIndex -= openBlockCommentLength;
                            textIndex -= openBlockCommentLength;
                        }
                        controller.Document.Remove(blockEndIndex, blockEndTextIndex, blockEndIndex, blockEndTextIndex + closeBlockCommnetLength, true, false);
                        CheckLineSelectionAfterRemove(blockEndIndex, blockEndTextIndex, closeBlockCommnetLength);
                    }
                }
            }
            controller.OnDocumentTextChanged();
        }
        /// <summary>
        /// Keeps the line's selection and the caret on the same characters after removeCount
        /// characters at removeIndex are deleted. The selection is first normalized so that s &lt;=
        /// e. Each position past removeIndex then moves left once per removed character, but never
        /// below removeIndex, and the original direction is restored. For removeIndex 2 and count
        /// 2, s 3 becomes 2 and e 10 becomes 8. A line without a selection returns at once, and the
        /// caret is not moved.
        /// </summary>
        void CheckLineSelectionAfterRemove(int lineIndex, int removeIndex, int removeCount) {
            DocumentLine line = OwnerEdit.EditController.Document.Lines[lineIndex];
            if(!line.ContainsSelection)
                return;
            int sel1 = line.SelectionStart;
            int sel2 = line.SelectionLength;
            int s = Math.Min(sel1, sel1 + sel2);
            int e = Math.Max(sel1, sel1 + sel2);
            CaretState caretState = OwnerEdit.EditController.Caret.State;
            int c = caretState.LineIndex == lineIndex ? caretState.GetLeadingCharIndex() : -1;
            for(int i = 0; i < removeCount; i++) {
                if(s > removeIndex)
                    s--;
                if(e > removeIndex)
                    e--;
                if(c > removeIndex)
                    c--;
            }
            if(sel2 < 0) {
                line.SelectionStart = e;
                line.SelectionLength = s - e;
            }
            else {
                line.SelectionStart = s;
                line.SelectionLength = e - s;
            }
            // A caret index of -1, used when the caret is not on this line, is left as it is.
            if(c >= 0) {
                caretState.CharIndex = c;
            }
        }
    }

    /// <summary>
    /// Supplies the HTML comment markers to the shared logic; CssCommentHandler below does the same
    /// with CSS block comments.
    /// </summary>
    public class HtmlCommentHandler : CommentHandler {
        protected override string OpenBlockCommentString => OpenCommentBlock;
        protected override string CloseBlockCommentString => CloseCommentBlock;

        public HtmlCommentHandler(SyntaxEdit owner) : base(owner) { }
        static readonly string OpenCommentBlock = "<!--";
        static readonly string CloseCommentBlock = "-->";
    }
    public class CssCommentHandler : CommentHandler {
        protected override string OpenBlockCommentString => OpenCommentBlock;
        protected override string CloseBlockCommentString => CloseCommentBlock;

        public CssCommentHandler(SyntaxEdit owner) : base(owner) { }
        static readonly string OpenCommentBlock = "/*";
        static readonly string CloseCommentBlock = "*/";
    }
}
