/*
 * Holds a syntax error's start character, length and message text.
 */
namespace DevExpress.XtraEditors.SyntaxEditor {
    class SyntaxErrorInfo {
        public SyntaxErrorInfo(int charIndex, int length, string message) {
            CharIndex = charIndex;
            Length = length;
            Message = message;
        }
        public int CharIndex { get; set; }
        public int Length { get; set; }
        public string Message { get; set; }
    }
}
