/*
 * Extends the base document snapshot with a caret column, a line and a status. This lets the
 * syntax editor's undo entries put the caret back where it belonged.
 */
namespace DevExpress.XtraEditors.SyntaxEditor {
    using DevExpress.XtraEditors.TextEditController.InputHandler;
    using DevExpress.XtraEditors.TextEditController.Utils;
    
    internal class SyntaxDocumentState : DocumentState {
        public int CaretPosition { get; private set; }
        public int LineIndex { get; private set; }
        public DocumentStateStatus Status { get; set; }
        
        public void Update(Document doc, int startLine, int endLine, int startChar, int endChar, int cp, int line) {
            Update(doc, startLine, endLine, startChar, endChar);
            this.CaretPosition = cp;
            this.LineIndex = line;
        }
        
        public void Assign(SyntaxDocumentState state) {
            base.Assign(state);
            this.Status = state.Status;
            this.CaretPosition = state.CaretPosition;
            this.LineIndex = state.LineIndex;
            // Type belongs to the base state but is copied explicitly here, together with the
            // added fields.
            this.Type = state.Type;
        }
    }
}
