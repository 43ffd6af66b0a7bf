/*
 * Records the syntax editor's text edits as a list of SyntaxDocumentState entries and replays them
 * backwards or forwards. Typing goes into a lazily created pending state, Current, which keeps
 * growing while consecutive characters share one edit type. A type change, a block change, a
 * replace, IME input, Reset, Undo or Redo first commits Current to the list through PushCurrent.
 * currentState indexes the last applied entry: undo takes that entry and moves left, redo takes
 * the next one and moves right, and a new push discards everything to the right.
 */
namespace DevExpress.XtraEditors.SyntaxEditor {
    using DevExpress.XtraEditors.TextEditController;
    using DevExpress.XtraEditors.TextEditController.InputHandler;
    using DevExpress.XtraEditors.TextEditController.Utils;
    using System;
    using System.Collections.Generic;

    internal class SyntaxEditUndoManager : UndoManager {
        /// <summary>
        /// Holds the type of the last undone entry, or of the next redo entry after a redo.
        /// ApplyRedo picks its operation from this value, not from the redone state's own Type.
        /// </summary>
        DocumentStateType UndoType;
        List<SyntaxDocumentState> undoRedoStack = new List<SyntaxDocumentState>();
        SyntaxDocumentState current = null;
        /// <summary>
        /// A value of -1 means nothing is left to undo. Example: with three entries and
        /// currentState 2, Undo returns entry 2 and leaves 1, and Redo then returns entry 2 again
        /// and restores 2.
        /// </summary>
        int currentState = -1;
        
        public SyntaxEditUndoManager(TextEditController controller) : base(controller) { }
        
        public override void Undo() {
            // Committing the pending typing first makes it the entry this undo reverts.
            PushCurrent();
            SyntaxDocumentState stateToApply = PopUndoState();
            if(stateToApply == null)
                return;
            Do(() => ApplyUndo(stateToApply));
            // Dropping the pending state makes the next keystroke start a fresh entry instead of
            // extending an old one.
            current = null;
        }
        public void SetCurrentStateType(DocumentStateStatus type) {
        }

        /// <summary>
        /// Returns a separate object because Current is reused right after PushCurrent, and
        /// UpdateState would otherwise overwrite the committed entry's fields.
        /// </summary>
        SyntaxDocumentState Clone(SyntaxDocumentState target) {
            var cln = new SyntaxDocumentState();
            cln.Assign(target);
            return cln;
        }

        public void Redo() {
            PushCurrent();
            SyntaxDocumentState stateToApply = PopRedoState();
            if(stateToApply == null)
                return;
            Do(() => {
                ApplyRedo(stateToApply);
            });
            current = null;
        }

        SyntaxDocumentState Current { 
            get {
                if(current == null)
                    current = new SyntaxDocumentState();
                return current;
            }
        }

        protected void ApplyRedo(SyntaxDocumentState state) {
            switch(UndoType) {
                case DocumentStateType.Insert:
                    RedoOperationInsert(state);
                    break;
                case DocumentStateType.Replace:
                    RedoOperationReplace(state);
                    break;
                default:
                    RedoOperationDelete(state);
                    break;
            }
            // Looks ahead to the next redo entry so that a following Redo uses its type.
            if(currentState + 1 < undoRedoStack.Count)
                UndoType = undoRedoStack[currentState + 1].Type;
            Controller.OnDocumentTextChanged();
        }

        protected void RedoOperationReplace(SyntaxDocumentState state) {
            // A replace spans two entries: this one is removed again, then the next redo entry is
            // popped and inserted, which advances currentState a second time.
            RedoOperationDelete(state);
            if((state = PopRedoState()) != null)
                RedoOperationInsert(state);
        }
        protected void RedoOperationDelete(SyntaxDocumentState state) {
            Controller.Caret.State.CharIndex = state.StartChar;
            Controller.Document.Remove(state);
            Controller.Caret.State.LineIndex = state.StartLine;
        }
        protected void RedoOperationInsert(SyntaxDocumentState state) {
            Controller.Document.Insert(state);
            Controller.Caret.State.SetPosition(GetStateEndInsertionPoint(state), state.LineIndex);
        }
        /// <summary>
        /// Computes the caret column after reinsertion. It is EndChar when the caret line is the
        /// state's first line; otherwise it is the full length of that line in the state's text,
        /// with the line offset clamped to the text's line range.
        /// </summary>
        int GetStateEndInsertionPoint(SyntaxDocumentState state) {
            var docLen = state.Document.LinesCount - 1;
            var index = Math.Min(Math.Max(0, state.LineIndex - state.StartLine), docLen);
            var currentLineLen = state.Document.Lines[index].Length;
            if(state.LineIndex != state.StartLine)
                return currentLineLen;
            return state.EndChar;
        }
        protected void ApplyUndo(SyntaxDocumentState state) {
            // Each operation is inverted: an insert is removed, and a remove or delete is
            // reinserted.
            switch(state.Type) {
                case DocumentStateType.Insert:
                    UndoOperationDelete(state);
                    break;
                case DocumentStateType.Replace:
                    UndoOperationStateReplace(state);
                    break;
                default:
                    UndoOperationInsert(state);
                    break;
            }
            UndoType = state.Type;
            Controller.OnDocumentTextChanged();
        }
        protected void UndoOperationStateReplace(SyntaxDocumentState state) {
            UndoOperationDelete(state);
            // The paired entry below is popped and reinserted, so undoing a replace moves
            // currentState back by two.
            if((state = PopUndoState()) != null)
                UndoOperationInsert(state);
        }
        protected void UndoOperationInsert(SyntaxDocumentState state) {
            Controller.Document.Insert(state);
            Controller.Caret.State.Select(state, false);
            Controller.Caret.State.SetPosition(state.CaretPosition, state.LineIndex);
        }
        protected void UndoOperationDelete(SyntaxDocumentState state) {
            Controller.Caret.State.CharIndex = state.CaretPosition;
            Controller.Document.Remove(state);
            Controller.Caret.State.LineIndex = state.StartLine;
        }

        
        void PushCurrent() {
            if(current != null && !current.IsEmpty)
                Push(Clone(Current));
        }
        void UpdateState(Document change, SyntaxDocumentState state, int startLine, int scp, int endLine, int ecp, int caretPosition, int line, DocumentStateType type) {
            if(state.Type != type)
                state.Type = type;
            state.Update(change, startLine, endLine, scp, ecp, caretPosition, line);
        }
        
        /// <summary>
        /// Extends a pending edit by one character in the state's own text. Remove prepends at
        /// column 0 of the line, since backspacing reaches further left; other types append at the
        /// line's end. The end line and column are then recomputed, and on the first line the
        /// column is offset by startChar. Example: startChar 4 and text "ab" becoming "abc" give
        /// endChar 3 + 4 = 7.
        /// </summary>
        void AppendChar(SyntaxDocumentState state, char ch, int line, int startLine, int startChar, int caretPosition) {
            Document docChange = state.Document;

            int docLen = docChange.LinesCount - 1;
            int index = Math.Min(Math.Max(0, line - startLine), docLen);
            int currentLineLen = docChange.Lines[index].Length;
            
            int insertPos = state.Type == DocumentStateType.Remove ? 0 : currentLineLen;
            
            docChange.InsertChar(index, insertPos, ch, false);

            int endLine = startLine + docChange.LinesCount - 1;
            int endChar = docChange.Lines[docLen].Length;
            if(startLine == line)
                endChar += startChar;
            
            state.Update(docChange, startLine, endLine, startChar, endChar, caretPosition, line);
        }
        /// <summary>
        /// Starts a fresh state that holds only the single character, with start and end on the
        /// same line and the caret at scp.
        /// </summary>
        protected override void InitializeState(DocumentState state, char ch, int line, int scp, int ecp, DocumentStateType type) {
            Document doc = new Document(Controller);
            doc.InsertChar(0, 0, ch, false);
            state.Type = type;
            ((SyntaxDocumentState)state).Update(doc, line, line, scp, ecp, scp, line);
        }
        /// <summary>
        /// Commits pending typing, then turns Current into a Replace entry covering the given
        /// range.
        /// </summary>
        public void PushReplaceState(Document change, int start, int scp, int end, int ecp) {
            Do(() =>
            {
                PushCurrent();
                UpdateState(change, Current, start, scp, end, ecp, scp, start, DocumentStateType.Replace);
            });
        }
        public override void Update(Document change, int startLine, int scp, int endLine, int ecp, bool remove = false, bool deleteKey = false) {
            Do(() =>
            {
                PushCurrent();
                if(remove) {
                    DocumentStateType type = deleteKey ? DocumentStateType.Delete : DocumentStateType.Remove;
                    // For removals, the caret recorded for undo is the controller's current
                    // leading position rather than scp.
                    int charIndex = Controller.Caret.State.GetLeadingCharIndex();
                    int lineIndex = Controller.Caret.State.LineIndex;
                    UpdateState(change, Current, startLine, scp, endLine, ecp, charIndex, lineIndex, type);
                }
                else
                    UpdateState(change, Current, startLine, scp, endLine, ecp, scp, startLine, DocumentStateType.Insert);

            });
        }
        public override void Update(char ch, int line, int scp, int ecp, bool remove = false, bool deleteKey = false)
        {
            Do(() =>
            {
                Document doc = Current.Document;
                if(remove)
                {
                    DocumentStateType type = deleteKey ? DocumentStateType.Delete : DocumentStateType.Remove;
                    // A new state starts when nothing is pending or the pending edit has another
                    // type. As a result, a run of backspaces, of delete-key presses or of typed
                    // characters each becomes one undo step.
                    if (doc == null || Current.Type != type)
                    {
                        PushCurrent();
                        InitializeState(Current, ch, line, scp, ecp, type);
                    }
                    else
                    {
                        // The range start takes the smaller of the new and stored positions,
                        // because backspacing moves it left.
                        int startChar = Math.Min(scp, Current.StartChar);
                        int startLine = Math.Min(line, Current.StartLine);
                        // The caret to restore is StartChar for the delete key and EndChar for
                        // backspace.
                        int pos = type == DocumentStateType.Delete ? Current.StartChar : Current.EndChar;
                        AppendChar(Current, ch, line, startLine, startChar, pos);
                    }
                }
                else
                {
                    if (doc == null || Current.Type != DocumentStateType.Insert)
                    {
                        PushCurrent();
                        InitializeState(Current, ch, line, scp, ecp, DocumentStateType.Insert);
                    }
                    else
                    {
                        int startChar = Current.StartChar;
                        int startLine = Current.StartLine;
                        AppendChar(Current, ch, line, startLine, startChar, Current.CaretPosition);
                    }
                }

            });
        }

        /// <summary>
        /// Commits pending typing and records the composed string as Current, spanning scp to ecp
        /// on one line with the caret at ecp.
        /// </summary>
        public override void AppendImeCompResult(string change, int line, int scp, int ecp, bool remove = false) {
            Do(() =>
            {
                PushCurrent();
                AppendImeCompResult(change, Current, line, scp, ecp);
            });
        }
        void AppendImeCompResult(string change, SyntaxDocumentState state, int line, int scp, int ecp) {
            Document docChange = new Document(Controller);
            docChange.SetText(change, false, true);
            state.Update(docChange, line, line, scp, ecp, ecp, line);            
        }

        /// <summary>
        /// Commits pending typing, forgets it and discards all redo entries.
        /// </summary>
        public override void Reset() {
            Do(() =>
            {
                PushCurrent();
                current = null;
                ClearRedo();
            });
        }

        void ClearRedo() {
            // Removes the entries after currentState. Example: five entries with currentState 1
            // remove indices 2 to 4.
            int itemsCount = undoRedoStack.Count;
            if(itemsCount > currentState + 1)
                undoRedoStack.RemoveRange(currentState + 1, itemsCount - currentState - 1);
        }

        SyntaxDocumentState PopUndoState() {
            if(currentState < 0)
                return null;
            var item = undoRedoStack[currentState];
            --currentState;
            return item;
        }
        SyntaxDocumentState PopRedoState() {
            int itemsCount = undoRedoStack.Count;
            if(currentState + 1 >= itemsCount)
                return null;
            var item = undoRedoStack[currentState + 1];
            ++currentState;
            return item;
        }
        /// <summary>
        /// Clearing first means any new edit made after an undo discards the undone entries.
        /// </summary>
        void Push(SyntaxDocumentState state) {
            ClearRedo();
            undoRedoStack.Add(state);
            ++currentState;
        }
    }
}
