/*
 * Decides where a Ctrl+Backspace or Ctrl+Shift+Backspace deletion starts. IsShortcut matches those
 * keys, and GetWordStart scans backward from endIndex and returns the index of the first character
 * to remove.
 */
using System.Globalization;
using System.Windows.Forms;

namespace DevExpress.XtraEditors; 
static class RemoveWordHelper {
    enum State {
        None,
        Word,
        Other
    }
    const int SurrogateRangeStart = 0xD800;
    const int SurrogateRangeEnd = 0xDFFF;
    public static bool IsShortcut(Keys keyData) {
        return keyData == (Keys.Control | Keys.Back) || keyData == (Keys.Control | Keys.Shift | Keys.Back);
    }

    public static int GetWordStart(string text, int endIndex) {
        var seenWhiteSpace = false;
        var state = State.None;

        var index = endIndex - 1;
        for (; index >= 0; index--) {
            var ch = text[index];
            // A surrogate code unit ends the scan, so it and everything before it are kept.
            if (ch >= SurrogateRangeStart && ch <= SurrogateRangeEnd) {
                break;
            }
            var isWordLetter = char.IsLetterOrDigit(ch) || 
                CharUnicodeInfo.GetUnicodeCategory(ch) == UnicodeCategory.NonSpacingMark;
            // Example: "foo bar" with endIndex 7 reads r, a and b, then breaks at the space and
            // returns 4.
            if (isWordLetter && state == State.Other && seenWhiteSpace
                || !isWordLetter && state == State.Word && index != 0) {
                break;
            }
            seenWhiteSpace |= isWordLetter;
            state = isWordLetter ? State.Word : State.Other;
        }

        return index + 1;
    }
}
