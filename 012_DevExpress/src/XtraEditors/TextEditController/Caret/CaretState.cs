/*
 * Tracks a text editor's caret (line, character index, trailing flag) and a selection stored
 * piecewise on each DocumentLine as a start plus a signed length, where SelectionStartLine and
 * SelectionEndLine bound the affected lines and -1 means no selection. Flat character positions
 * are mapped to lines by counting each line's length plus Environment.NewLine.Length, so
 * Select(start, length) splits a whole-text range into per-line ranges while GetTextSelectionStart
 * and GetTextSelectionLength rebuild the flat values. Setting LineIndex or CharIndex while
 * UnderSelection is on extends the lines' ranges; otherwise the selection is cleared. Every
 * per-line change goes through LineSetSelection, which marks the owner's view for a selection
 * repaint. For single-line controllers, Select and SelectAll also forward an EM_SETSEL message to
 * the controller.
 */
using DevExpress.XtraEditors.SyntaxEditor;
using DevExpress.XtraEditors.TextEditController.InputHandler;
using DevExpress.XtraEditors.TextEditController.Utils;
using System;
using System.Windows.Forms;
namespace DevExpress.XtraEditors.TextEditController.Caret
{
    internal class CaretState
    {
        private TextEditCaret caret;
        private int lineIndex;
        /// <summary>
        /// Line the caret left on the last LineIndex change; CalcCurrentLineSelection walks the
        /// lines between it and the new line.
        /// </summary>
        private int prevLineIndex;
        /// <summary>
        /// When true, caret moves extend the selection instead of clearing it.
        /// </summary>
        private bool underSelection;
        /// <summary>
        /// Set by Select(start, length, fromMask); while true, SetCharIndex leaves the current
        /// line's range untouched.
        /// </summary>
        private bool maskSelection;
        /// <summary>
        /// Swaps the roles of SelectionStartLine and SelectionEndLine in the getters and makes
        /// line-by-line extension leave empty ranges.
        /// </summary>
        private bool selectionReversed;
        /// <summary>
        /// Window message number placed into the Message built by ProcessEM_SETSEL.
        /// </summary>
        private const int EM_SETSEL = 177;
        private int charIndex;
        /// <summary>
        /// Snapshot written only by SaveCharIndex; the advancing checks compare against it.
        /// </summary>
        private int prevCharIndex;
        public CaretState(TextEditCaret caret)
        {
            this.caret = caret;
        }
        private DevExpress.XtraEditors.TextEditController.InputHandler.Document Document
        {
            get { return caret.Controller.Document; }
        }
        public int LineIndex
        {
            get
            {
                return lineIndex;
            }
            set
            {
                if (lineIndex != value)
                {
                    // Must run before lineIndex changes, because UpdateCurrentLineSelection
                    // finishes the range on the line being left.
                    if (UnderSelection)
                        UpdateCurrentLineSelection(value);
                    prevLineIndex = lineIndex;
                    lineIndex = value;
                    if (UnderSelection)
                    {
                        // The selection's moving end follows the caret, then the lines in between
                        // are filled.
                        SelectionEndLine = value;
                        CalcCurrentLineSelection();
                    }
                }
            }
        }
        public bool Trailing { get; set; }
        /// <summary>
        /// Completes the range on the line the caret is leaving: moving down stretches it from its
        /// start to the line end, moving up stretches it back to column 0 with a negative length.
        /// If the start already sits at that edge, the line is only repositioned or cleared.
        /// </summary>
        void UpdateCurrentLineSelection(int newValue)
        {
            DevExpress.XtraEditors.TextEditController.InputHandler.DocumentLine line = Document.Lines[lineIndex];
            if (lineIndex < newValue)
            {
                if (line.SelectionStart != line.Length)
                    LineSetSelection(line, line.SelectionStart, line.Length - line.SelectionStart);
                else
                    line.SelectionStart = line.Length;
            }
            else
            {
                if (line.SelectionStart != 0)
                    LineSetSelection(line, line.SelectionStart, -line.SelectionStart);
                else
                    line.ClearSelection();
            }
        }
        /// <summary>
        /// Fills every line from the new caret line toward, but not including, the previous line,
        /// so a jump of several lines marks each line crossed.
        /// </summary>
        void CalcCurrentLineSelection()
        {
            if (lineIndex < prevLineIndex)
            {
                for (int i = lineIndex; i < prevLineIndex; i++)
                    ProcessLineUp(i);
            }
            if (lineIndex > prevLineIndex)
            {
                for (int i = lineIndex; i > prevLineIndex; i--)
                    ProcessLineDown(i);
            }
        }
        void LineSetSelection(DevExpress.XtraEditors.TextEditController.InputHandler.DocumentLine line, int start, int len)
        {
            line.SelectionStart = start;
            line.SelectionLength = len;
            // Each per-line change flags the owner's view so the selection is redrawn.
            Document.Owner.ViewInfo.UpdateSelectionState = UpdateSelectionState.Default;
        }
        void ProcessLineDown(int lineInd)
        {
            DevExpress.XtraEditors.TextEditController.InputHandler.DocumentLine line = Document.Lines[lineInd];
            // A line with no range yet is anchored at column 0 when moving down; ProcessLineUp
            // anchors at the line end instead.
            int start = line.ContainsSelection ? line.SelectionStart : 0;
            if (selectionReversed)
                LineSetSelection(line, line.Length, 0);
            else
                LineSetSelection(line, start, GetLeadingCharIndex() - start);
        }
        void ProcessLineUp(int lineInd)
        {
            DevExpress.XtraEditors.TextEditController.InputHandler.DocumentLine line = Document.Lines[lineInd];
            int start = line.ContainsSelection ? line.SelectionStart : line.Length;
            if (selectionReversed)
                LineSetSelection(line, line.Length, 0);
            else
                LineSetSelection(line, start, GetLeadingCharIndex() - start);
        }
        public int SelectionStartLine { get; set; }
        public int SelectionEndLine { get; set; }
        public bool UnderSelection
        {
            get { return underSelection; }
            set
            {
                if (underSelection != value)
                {
                    ClearSelection();
                    underSelection = value;
                    if (value)
                    {
                        // The start line is anchored before the start column, because
                        // UpdateSelectionStart reads the line at LineIndex.
                        UpdateSelectionStartLine();
                        UpdateSelectionStart();
                    }
                }
            }
        }
        /// <summary>
        /// Anchors the selection at the caret's leading index only when the current line has no
        /// range yet (SelectionStart of -1).
        /// </summary>
        void UpdateSelectionStart()
        {
            DevExpress.XtraEditors.TextEditController.InputHandler.DocumentLine line = Document.Lines[LineIndex];
            if (line.SelectionStart == -1)
                LineSetSelection(line, GetLeadingCharIndex(), line.SelectionLength);
        }
        void UpdateSelectionStartLine()
        {
            if (SelectionStartLine == -1)
                SelectionStartLine = SelectionEndLine = LineIndex;
        }
        /// <summary>
        /// Sets the flag directly instead of through UnderSelection, so the existing selection is
        /// kept rather than cleared first.
        /// </summary>
        public void ForceUpdateSelectionStart()
        {
            underSelection = true;
            UpdateSelectionStart();
            UpdateSelectionStartLine();
        }
        internal void ClearSelection()
        {
            // These flags reset even when nothing is selected.
            underSelection = false;
            maskSelection = false;
            selectionReversed = false;
            if (ContainsSelection)
            {
                int start = Math.Min(SelectionStartLine, SelectionEndLine);
                // The upper bound is clamped to the last line, so a stored range that runs past
                // the current line count does not index out of range.
                int end = Math.Min(Document.LinesCount - 1, Math.Max(SelectionStartLine, SelectionEndLine));
                for (int i = start; i <= end; i++)
                {
                    DevExpress.XtraEditors.TextEditController.InputHandler.DocumentLine line = Document.Lines[i];
                    if (line.ContainsSelection)
                        line.ClearSelection();
                }
                Document.Owner.Animator.SetSelectedRects(null, false);
                Document.Owner.ViewInfo.UpdateSelectionState = UpdateSelectionState.None;
                // -1 in both bounds is what makes ContainsSelection false.
                SelectionStartLine = -1;
                SelectionEndLine = -1;
            }
        }
        public void SetTextSelectionStart(int value)
        {
            Select(value, 0, false);
        }
        /// <summary>
        /// Sets the length on the caret's line, then re-runs the flat Select from the current start
        /// so a length crossing lines is split over them.
        /// </summary>
        public void SetTextSelectionLength(int value)
        {
            DevExpress.XtraEditors.TextEditController.InputHandler.DocumentLine line = Document.Lines[LineIndex];
            LineSetSelection(line, line.SelectionStart, value);
            Select(GetTextSelectionStart(), line.SelectionLength, false);
        }
        public int GetSelectionStartLine()
        {
            if (!selectionReversed)
                return SelectionStartLine;
            else
                return SelectionEndLine;
        }
        public int GetSelectionEndLine()
        {
            if (!selectionReversed)
                return SelectionEndLine;
            else
                return SelectionStartLine;
        }
        public int GetTextSelectionStart()
        {
            // The smaller of the two bounds is the top line, whichever direction the selection
            // runs.
            int index = Math.Min(GetSelectionStartLine(), GetSelectionEndLine());
            if (index >= 0)
            {
                DevExpress.XtraEditors.TextEditController.InputHandler.DocumentLine line = Document.Lines[index];
                if (line.ContainsSelection)
                {
                    {
                        // Takes the lower end of a signed range: SelectionStart 5 with length -3
                        // yields 2, to which the line's normalized offset is added.
                        int cp = Math.Min(line.SelectionStart, line.SelectionStart + line.SelectionLength);
                        return cp + Document.GetNormalizedOffset(index);
                    }
                }
            }
            // With no range on the top line, the caret's own flat position is the start.
            return GetLeadingCharIndex() + Document.GetNormalizedOffset(LineIndex);
        }
        public int GetTextSelectionLength()
        {
            if (ContainsSelection)
            {
                int startLine = GetSelectionStartLine();
                int endLine = GetSelectionEndLine();
                // Reorders so startLine is the upper line before summing.
                if (startLine > endLine)
                {
                    endLine = GetSelectionStartLine();
                    startLine = GetSelectionEndLine();
                }
                int newLineLength = Environment.NewLine.Length;
                if (startLine == endLine)
                    return Math.Abs(Document.Lines[endLine].SelectionLength);
                else
                {
                    int result = 0;
                    DevExpress.XtraEditors.TextEditController.InputHandler.DocumentLine startDocLine = Document.Lines[startLine];
                    if (startDocLine.ContainsSelection)
                    {
                        // The first line counts its selected characters plus one line break; a
                        // first line without a range counts only the break.
                        result += Math.Abs(startDocLine.SelectionLength);
                        {
                            if (startLine != endLine)
                                result += newLineLength;
                        }
                    }
                    else
                        result = Environment.NewLine.Length;
                    DevExpress.XtraEditors.TextEditController.InputHandler.DocumentLine endDocLine = Document.Lines[endLine];
                    if (endDocLine.ContainsSelection)
                        result += Math.Abs(endDocLine.SelectionLength);
                    // Middle lines are counted whole: first 2 selected, one middle line of length
                    // 4, last 1 selected, with a 2-character break gives 2+2 + 1 + 4+2 = 11.
                    for (int i = startLine + 1; i < endLine; i++)
                        result += Document.Lines[i].Length + newLineLength;
                    return result;
                }
            }
            return 0;
        }
        /// <summary>
        /// Selects a flat range; a negative length selects backward and, on a single line, leaves
        /// the caret at the range start. A zero length only places the caret, and a range whose
        /// ends cannot be mapped to lines is ignored.
        /// </summary>
        public void Select(int start, int length, bool fromMask = false)
        {
            if (!Document.HasText)
            {
                SetCharIndexCore(0);
                Trailing = false;
                lineIndex = 0;
                return;
            }
            int end = start + length;
            int startLine = FindSelectionLineByCp(start);
            int endLine = FindSelectionLineByCp(end);
            if (startLine == -1 || endLine == -1)
                return;
            SelectionStartLine = Math.Min(startLine, endLine);
            SelectionEndLine = Math.Max(startLine, endLine);
            DevExpress.XtraEditors.TextEditController.InputHandler.DocumentLine line = Document.Lines[SelectionStartLine];
            // After this, start <= end regardless of the sign of length.
            AdjustStartEnd(ref start, ref end);
            // Removes one break length per line crossed, so end is measured without the line
            // breaks.
            end = AdjustEnd(endLine, startLine, end);
            bool reversed = length < 0;
            length = Math.Abs(length);
            if (length == 0)
            {
                // Zero length collapses to a caret on the start line, clamped at column 0.
                int startCharIndex = Math.Max(0, start - Document.GetNormalizedOffset(startLine));
                SetCharIndexCore(startCharIndex);
                LineSetSelection(line, startCharIndex, 0);
                ProcessEM_SETSEL(start, end);
                Trailing = false;
                underSelection = false;
                lineIndex = startLine;
                return;
            }
            underSelection = true;
            maskSelection = fromMask;
            selectionReversed = false;
            if (SelectionStartLine == SelectionEndLine)
            {
                // Offset and length are clamped to the line: for start 2, length 3 on a line of 10
                // with normalized offset 0, the range is 2..5 and the caret goes to 5, or to 2
                // when the length was negative.
                int startOffset = Math.Min(line.Length, start - Document.GetNormalizedOffset(SelectionStartLine));
                int selectionLength = Math.Min(length, line.Length - startOffset);
                LineSetSelection(line, startOffset, selectionLength);
                int charIndex = reversed ? line.SelectionStart : line.SelectionStart + line.SelectionLength;
                SetCharIndexCore(charIndex);
                Trailing = false;
            }
            else
            {
                // Across lines, the first line gets start-to-line-end and the last line a range
                // anchored at the end point running backward; the caret goes to that end point.
                CalcStartLineSelection(start, length, line);
                DevExpress.XtraEditors.TextEditController.InputHandler.DocumentLine endLineObj = Document.Lines[SelectionEndLine];
                CalcEndLineSelection(length, end, endLineObj);
                SetCharIndexCore(endLineObj.SelectionStart);
                Trailing = false;
            }
            lineIndex = SelectionEndLine;
            ProcessEM_SETSEL(start, end);
        }
        /// <summary>
        /// Builds an EM_SETSEL message with the flat start and end and hands it to the controller's
        /// BeforeWndProc; multiline controllers and controls without a created handle are skipped.
        /// </summary>
        private void ProcessEM_SETSEL(int start, int end)
        {
            TextEditController controller = caret.Controller;
            if (controller.Multiline)
                return;
            if (((Control)controller.Owner.Instance).IsHandleCreated)
            {
                Message m;
                m = default(Message);
                m.Msg = EM_SETSEL;
                m.WParam = new IntPtr(start);
                m.LParam = new IntPtr(end);
                controller.BeforeWndProc(ref m);
            }
        }
        int AdjustEnd(int endLine, int startLine, int end)
        {
            int newLineLength = Environment.NewLine.Length;
            // Example: end 7 spanning 2 lines with a 2-character break becomes 7 - 2 = 5, never
            // below 0.
            int linesLengthDiff = Math.Abs(endLine - startLine) * newLineLength;
            return Math.Max(0, end - linesLengthDiff);
        }
        void AdjustStartEnd(ref int start, ref int end)
        {
            int swap = start;
            start = Math.Min(start, end);
            end = Math.Max(swap, end);
        }
        /// <summary>
        /// Stores the end line's range as SelectionStart at the end column with a negative length
        /// reaching back toward column 0, limited by length.
        /// </summary>
        void CalcEndLineSelection(int length, int end, DevExpress.XtraEditors.TextEditController.InputHandler.DocumentLine line)
        {
            int selectionLength = Math.Min(line.Length, end - Document.GetOffset(SelectionEndLine));
            int startOffset = Math.Max(-length, -selectionLength);
            LineSetSelection(line, selectionLength, startOffset);
        }
        void CalcStartLineSelection(int start, int length, DevExpress.XtraEditors.TextEditController.InputHandler.DocumentLine line)
        {
            int startOffset = Math.Min(line.Length, start - Document.GetOffset(SelectionStartLine));
            int selectionLength = Math.Min(length, line.Length - startOffset);
            LineSetSelection(line, startOffset, selectionLength);
        }
        int FindSelectionLineByCp(int start)
        {
            if (Document.LinesCount == 0)
                return -1;
            int newLine = Environment.NewLine.Length;
            int lastLeft = Document.Lines[0].Length + newLine;
            if (Document.LinesCount == 1 && start > lastLeft)
                return -1;
            int i = 0;
            while (i < Document.LinesCount)
            {
                // A position exactly on the final boundary belongs to the last line instead of
                // falling past it.
                if (start < lastLeft)
                    return i;
                else if (start == lastLeft && i == Document.LinesCount - 1)
                    return i;
                i++;
                if (i < Document.LinesCount)
                    lastLeft += Document.Lines[i].Length + newLine;
                else
                    return i - 1;
            }
            return i;
        }
        internal bool ContainsSelection
        {
            get { return SelectionStartLine >= 0 && SelectionEndLine >= 0; }
        }
        public bool CaretAdvancing
        {
            // Compares the leading index with the raw charIndex that SaveCharIndex stored, so
            // equality also counts as advancing here.
            get { return GetLeadingCharIndex() >= prevCharIndex; }
        }
        internal bool CharIndexAdvancing { get { return GetLeadingCharIndex() > prevCharIndex; } }
        internal bool ChartIndexEqual { get { return GetLeadingCharIndex() == prevCharIndex; } }
        public bool IsEmpty
        {
            get { return GetLeadingCharIndex() == 0 && prevCharIndex == 0 && LineIndex == 0 && prevLineIndex == 0 && !ContainsSelection; }
        }
        public int CharIndex
        {
            get
            {
                return charIndex;
            }
            set
            {
                SetCharIndex(value, false);
            }
        }
        /// <summary>
        /// A trailing caret stands after the character at CharIndex, so its leading index is one
        /// more.
        /// </summary>
        public int GetLeadingCharIndex()
        {
            if (!Trailing)
                return CharIndex;
            else
                return CharIndex + 1;
        }
        public void SetCharIndex(int value, bool trailing)
        {
            // Trailing is set before the index so the clamped value is read with the new flag.
            Trailing = trailing;
            SetCharIndexCore(Math.Max(0, value));
            int cp = GetLeadingCharIndex();
            if (UnderSelection)
            {
                if (!maskSelection)
                {
                    DevExpress.XtraEditors.TextEditController.InputHandler.DocumentLine line = Document.Lines[LineIndex];
                    // Under selection, the current line's range is stretched from its anchor to
                    // the new caret; otherwise any selection is dropped.
                    LineSetSelection(line, line.SelectionStart, cp - line.SelectionStart);
                }
            }
            else
                ClearSelection();
        }
        void SetCharIndexCore(int value)
        {
            int oldCharIndex = GetLeadingCharIndex();
            charIndex = value;
            int newCharIndex = GetLeadingCharIndex();
            // OnCharIndexChanged fires only when the leading index actually changes.
            if (oldCharIndex != newCharIndex)
                caret.Controller.OnCharIndexChanged(oldCharIndex, newCharIndex);
        }
        public void SaveCharIndex()
        {
            prevCharIndex = charIndex;
        }
        public void SelectAll(bool reversed)
        {
            int lastLineLength = Document.Lines[Document.LinesCount - 1].Text.Length;
            Select(0, Document.LinesCount - 1, 0, lastLineLength, reversed);
            // Set after Select, because the UnderSelection setter calls ClearSelection, which
            // resets this flag.
            selectionReversed = reversed;
            int start;
            int end;
            GetSelectAllStartEnd(reversed, out start, out end);
            ProcessEM_SETSEL(start, end);
            // The undo history is reset after a select-all.
            caret.Controller.UndoManager.Reset();
        }
        void GetSelectAllStartEnd(bool reversed, out int start, out int end)
        {
            int lastLine = Document.LinesCount - 1;
            // Flat length of the whole text; reversed swaps it so start is the end and end is 0.
            int len = Document.GetNormalizedOffset(lastLine) + Document.Lines[lastLine].Length;
            start = reversed ? len : 0;
            end = reversed ? 0 : len;
        }
        public void Select(int startLine, int endLine, int startChar, int endChar, bool reversed = false)
        {
            // An empty range clears the selection instead of selecting.
            if (startLine == endLine && startChar == endChar)
            {
                ClearSelection();
                return;
            }
            // Turning UnderSelection on clears an earlier selection only if it was off; a
            // selection already active is overwritten line by line.
            UnderSelection = true;
            if (reversed)
                SelectCoreReversed(startLine, endLine, startChar, endChar);
            else
                SelectCore(startLine, endLine, startChar, endChar);
        }
        /// <summary>
        /// Anchors at the bottom: lines get SelectionStart at their far end with negative lengths.
        /// For one line from 2 to 7 the range is start 7, length -5, and the caret ends at 2 on the
        /// top line.
        /// </summary>
        private void SelectCoreReversed(int startLine, int endLine, int startChar, int endChar)
        {
            SelectionStartLine = endLine;
            DevExpress.XtraEditors.TextEditController.InputHandler.DocumentLine line = Document.Lines[endLine];
            if (startLine != endLine)
                LineSetSelection(line, endChar, -endChar);
            else
                LineSetSelection(line, endChar, startChar - endChar);
            SelectionEndLine = startLine;
            DevExpress.XtraEditors.TextEditController.InputHandler.DocumentLine startLineObj = Document.Lines[startLine];
            if (startLine != endLine)
                LineSetSelection(startLineObj, startLineObj.Text.Length, startChar - startLineObj.Text.Length);
            else
                LineSetSelection(startLineObj, endChar, startChar - endChar);
            SetCharIndexCore(startLineObj.SelectionStart + startLineObj.SelectionLength);
            Trailing = false;
            lineIndex = SelectionEndLine;
        }
        /// <summary>
        /// Forward selection: the first line runs from startChar to its end, the last line from 0
        /// to endChar, and the caret goes to endChar on the last line.
        /// </summary>
        private void SelectCore(int startLine, int endLine, int startChar, int endChar)
        {
            SelectionStartLine = startLine;
            DevExpress.XtraEditors.TextEditController.InputHandler.DocumentLine line = Document.Lines[startLine];
            if (startLine != endLine)
                LineSetSelection(line, startChar, line.Text.Length - startChar);
            else
                LineSetSelection(line, startChar, endChar - startChar);
            SelectionEndLine = endLine;
            DevExpress.XtraEditors.TextEditController.InputHandler.DocumentLine endLineObj = Document.Lines[endLine];
            if (startLine != endLine)
                LineSetSelection(endLineObj, 0, endChar);
            else
                LineSetSelection(endLineObj, startChar, endChar - startChar);
            SetCharIndexCore(endLineObj.SelectionStart + endLineObj.SelectionLength);
            Trailing = false;
            lineIndex = SelectionEndLine;
        }
        public void SetCaretToTextEnd()
        {
            // The column is set before the line, so any selection update in SetCharIndex still
            // applies to the old caret line.
            CharIndex = Document.Lines[Document.LinesCount - 1].Length;
            LineIndex = Document.LinesCount - 1;
        }
        /// <summary>
        /// Returns false only when a selection is active and already covers all of the first and
        /// last lines of the document, with reversed ranges compared by absolute length.
        /// </summary>
        public bool AllowSelectAll()
        {
            if (!ContainsSelection)
                return true;
            int startIndex = Math.Min(SelectionStartLine, SelectionEndLine);
            int endIndex = Math.Max(SelectionStartLine, SelectionEndLine);
            DevExpress.XtraEditors.TextEditController.InputHandler.DocumentLine startLine = Document.Lines[startIndex];
            var startSelected = startIndex == 0 && Math.Abs(startLine.SelectionLength) == startLine.Length;
            int lastLineIndex = Document.LinesCount - 1;
            DevExpress.XtraEditors.TextEditController.InputHandler.DocumentLine endLine = Document.Lines[endIndex];
            var endSelected = endIndex == lastLineIndex && Math.Abs(endLine.SelectionLength) == endLine.Length;
            bool allSelected = UnderSelection && startSelected && endSelected;
            return !allSelected;
        }
        internal void Select(DocumentState state, bool selectReversed = false)
        {
            Select(state.StartLine, state.EndLine, state.StartChar, state.EndChar, selectReversed);
        }
        /// <summary>
        /// Writes the fields directly, with no clamping, no change notification and no selection
        /// update.
        /// </summary>
        internal void SetPosition(SyntaxDocumentState current)
        {
            charIndex = current.CaretPosition;
            lineIndex = current.LineIndex;
        }
        internal void SetPosition(int cp, int line)
        {
            charIndex = cp;
            lineIndex = line;
        }
    }
}
