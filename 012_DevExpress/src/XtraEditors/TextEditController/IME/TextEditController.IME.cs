/*
 * Turns Windows IME messages into edits of the current document line. When composition starts, it
 * saves a snapshot of the caret line's text and caret index and places the candidate window under
 * the caret. Each composition update rebuilds the line as the snapshot text with the composition
 * string inserted at the snapshot index. A committed result string takes a new snapshot, so the
 * next composition builds on the committed text. The Kana, Hanja and Junja keys send the current
 * selection to the IME for reconversion, and the next string inserted replaces that selection.
 */
using System.Runtime.InteropServices;
using System.Text;
using System.Windows.Forms;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.XtraEditors.TextEditController.Caret;
using DevExpress.XtraEditors.TextEditController.Win32;

namespace DevExpress.XtraEditors.TextEditController.IME {
    internal class IMEProcessor {
        private const int WM_IME_STARTCOMPOSITION = 0x010D;
        private const int WM_IME_ENDCOMPOSITION = 0x010E;
        private const int WM_IME_COMPOSITION = 0x010F;
        private const int WM_IME_CHAR = 0x0286;
        private const int WM_IME_KEYDOWN = 0x0290;
        private const int VK_KANA = 0x15;
        private const int VK_JUNJA = 0x17;
        private const int VK_HANJA = 0x19;
        private const int IME_ESC_HANJA_MODE = 0x1008;
        private const int GCS_COMPSTR = 0x0008;
        private const int GCS_CURSORPOS = 0x0080;
        private const int GCS_RESULTSTR = 0x0800;
        private const int CFS_POINT = 0x0002;

        private readonly ITextEditControllerOwner owner;
        private readonly TextEditController editController;
        private string originalText;
        private int originalCaretPosition;
        /// <summary>
        /// Start and composition messages set IsImeInProgress and end composition clears it.
        /// IsImeResult is set when a result string arrives or composition ends, and cleared when a
        /// new composition starts.
        /// </summary>
        internal bool IsImeInProgress;
        internal bool IsImeResult;
        /// <summary>
        /// The conversion keys set this flag, and the next InsertText that finds a selection clears
        /// it.
        /// </summary>
        private bool isInReconversion;

        public IMEProcessor(ITextEditControllerOwner owner) {
            this.owner = owner;
            this.editController = owner.EditController;
        }
        CaretState CaretState { get { return editController.Caret.State; } }
        [System.Security.SecuritySafeCritical]
        public bool ProcessMessage(Message m) {
            // Returns true for every message except WM_IME_KEYDOWN, whose result depends on
            // whether a conversion key was pressed.
            switch(m.Msg) {
                case WM_IME_STARTCOMPOSITION:
                    IsImeInProgress = true;
                    IsImeResult = false;
                    // Undo history is cleared and the selection deleted before the snapshot is
                    // taken, so the snapshot line no longer holds the selected characters.
                    editController.UndoManager.Reset();
                    editController.InputHandler.RemoveSelectedChars();
                    ProcessImeStartComposition();
                    break;
                case WM_IME_COMPOSITION:
                    IsImeInProgress = true;
                    ProcessImeComposition(m.LParam);
                    break;
                case WM_IME_ENDCOMPOSITION:
                    IsImeInProgress = false;
                    IsImeResult = true;
                    editController.Redraw(true);
                    break;
                case WM_IME_KEYDOWN:
                    return ProcessImeKeyDown(m.WParam);
                case WM_IME_CHAR:
                    break;
            }
            return true;
        }

        [System.Security.SecuritySafeCritical]
        private bool ProcessImeKeyDown(System.IntPtr mWParam) {
            var val = (uint)mWParam;
            if(val == VK_KANA || val == VK_HANJA || val == VK_JUNJA) {
                // The input context is fetched on each call and released in the finally block even
                // if the escape call throws. GetKeyboardLayout(0) returns the current thread's
                // layout.
                System.IntPtr hIMC = ImeFunctions.ImmGetContext(((Control)owner.Instance).Handle);
                System.IntPtr hKL = GetKeyboardLayout(0);
                try {
                    // Get Selected Text
                    byte[] arrayResultImeString = Encoding.Unicode.GetBytes(editController.SelectedText);
                    // The flag is set before the escape call so that the string the IME returns
                    // goes through the paste path in InsertText.
                    isInReconversion = true;
                    ImeFunctions.ImmEscapeW(hKL, hIMC, IME_ESC_HANJA_MODE, arrayResultImeString);
                }
                finally {
                    ImeFunctions.ImmReleaseContext(((Control)owner.Instance).Handle, hIMC);
                }
                return true;
            }
            return false;
        }
        [DllImport("User32.dll")]
        public static extern System.IntPtr GetKeyboardLayout(int idThread);
        #region Handler Methods

        private void ProcessImeComposition(System.IntPtr lParam) {
            // lParam carries the GCS_* flags that say what changed, and a value of zero is handled
            // as a composition update. The result is inserted before the new composition string,
            // so when one message carries both, the committed text lands first and the snapshot
            // moves past it.
            int flag = NativeMethods.GetInt(lParam);
            if(flag == 0) {
                InsertCompositionText();
            }
            if((flag & GCS_RESULTSTR) != 0) {
                InsertCompositionResultText();
            }
            if((flag & GCS_COMPSTR) != 0) {
                InsertCompositionText();
            }
            if((flag & GCS_CURSORPOS) != 0) {
                MoveImeCaret();
            }
        }

        private void MoveImeCaret() {
            MoveImeCaretCore(GetImeCompositionCaretPosition());
        }

        #region Utils

        [System.Security.SecuritySafeCritical]
        private int GetImeCompositionCaretPosition() {
            System.IntPtr hIMC = ImeFunctions.ImmGetContext(((Control)owner.Instance).Handle);
            try {
                // Called with a null buffer; the return value is used as the cursor's character
                // offset inside the composition.
                return ImeFunctions.ImmGetCompositionStringW(hIMC, GCS_CURSORPOS, null, 0);
            }
            finally {
                ImeFunctions.ImmReleaseContext(((Control)owner.Instance).Handle, hIMC);
            }
        }

        private void MoveImeCaretCore(int offset) {
            // Offsets are relative to the snapshot index, not the live caret, because the line is
            // rebuilt from the snapshot on every update.
            CaretState.CharIndex = originalCaretPosition + offset;
        }

        private void InsertCompositionResultText() {
            IsImeResult = true;
            string imeString = GetImeString(GCS_RESULTSTR);
            InsertText(imeString);

            // Taking a new snapshot here makes the committed text part of originalText, so the
            // next composition is inserted after it instead of overwriting it.
            Reset();
        }

        private void InsertCompositionText() {
            string imeString = GetImeString(GCS_COMPSTR);
            InsertText(imeString);
        }

        private void InsertText(string imeString) {
            // During reconversion with a selection, the IME string replaces the selection through
            // the normal paste path. The flag is then cleared so later updates use the snapshot
            // path.
            if(isInReconversion && !string.IsNullOrEmpty(editController.SelectedText)) {
                editController.InputHandler.Paste(imeString);
                isInReconversion = false;
                return;
            }
            // For example, snapshot "abcd" at index 2 with composition "XY" gives "abXYcd", and
            // the caret moves to 2 + 2 = 4. A null or empty snapshot line is replaced by the
            // composition alone.
            string newString = string.IsNullOrEmpty(originalText)
                ? imeString
                : originalText.Insert(originalCaretPosition, imeString);
            editController.Document.IMEUpdateLine(CaretState.LineIndex, originalCaretPosition, newString, imeString);
            MoveImeCaretCore(imeString.Length);
        }

        [System.Security.SecuritySafeCritical]
        private string GetImeString(int index) {
            System.IntPtr hIMC = ImeFunctions.ImmGetContext(((Control)owner.Instance).Handle);
            string result = string.Empty;
            try {
                // The first call, with no buffer, asks for the size. The buffer is then made twice
                // that size, and its first size bytes are decoded as UTF-16.
                int size = ImeFunctions.ImmGetCompositionStringW(hIMC, (uint)index, null, 0);
                byte[] array = new byte[size * 2];
                ImeFunctions.ImmGetCompositionStringW(hIMC, (uint)index, array, (uint)size);
                result = Encoding.Unicode.GetString(array, 0, size);
            }
            finally {
                ImeFunctions.ImmReleaseContext(((Control)owner.Instance).Handle, hIMC);
            }
            return result;
        }

        [System.Security.SecuritySafeCritical]
        private void ProcessImeStartComposition() {
            Reset();
            var c = editController.Caret;
            int x = c.Position.X;
            // The candidate window is anchored at the caret's left edge, just below its bottom.
            int y = c.Position.Y + c.Size.Height;
            SetCandidateFormPosition(x, y);
        }

        [System.Security.SecuritySafeCritical]
        public void SetCandidateFormPosition(int x, int y) {
            System.IntPtr hIMC = ImeFunctions.ImmGetContext(((Control)owner.Instance).Handle);
            try {
                CANDIDATEFORM candidateForm = new CANDIDATEFORM();
                candidateForm.ptCurrentPos.X = x;
                candidateForm.ptCurrentPos.Y = y;
                // CFS_POINT places the candidate window at the given point; the other
                // CANDIDATEFORM fields keep their default values.
                candidateForm.dwStyle = CFS_POINT;
                ImeFunctions.ImmSetCandidateWindow(hIMC, ref candidateForm);
            }
            finally {
                ImeFunctions.ImmReleaseContext(((Control)owner.Instance).Handle, hIMC);
            }
        }

        /// <summary>
        /// Saves the caret line and caret index that composition updates are built on. An index
        /// past the end is pulled back to the line length.
        /// </summary>
        private void Reset() {
            // Runs when composition starts and again after each committed result string.
            originalCaretPosition = CaretState.GetLeadingCharIndex();
            originalText = editController.Document.Lines[CaretState.LineIndex].Text;
            if(originalCaretPosition > originalText.Length)
                originalCaretPosition = originalText.Length;
        }
        #endregion

        #endregion

        [System.Security.SecuritySafeCritical]
        public static bool IsImeMessage(Message msg) {
            // Only four message ids count here. WM_IME_CHAR is not among them, so this test does
            // not route it here, although ProcessMessage would accept and ignore it.
            return msg.Msg == WM_IME_STARTCOMPOSITION || msg.Msg == WM_IME_COMPOSITION ||
                   msg.Msg == WM_IME_ENDCOMPOSITION || msg.Msg == WM_IME_KEYDOWN;
        }
    }
}
