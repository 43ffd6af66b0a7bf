/*
 * Drives a text editor control: the owning control forwards window messages, keyboard, mouse,
 * focus and paint calls here, and TextEditController turns them into edits on a Document of lines,
 * a caret state, a view info for layout and scrolling, and a Uniscribe or DirectX text provider
 * that measures and draws. Every text, selection and key operation goes through
 * CurrentMaskStrategy. SimpleStrategy edits the document directly and raises change events
 * afterwards by comparing the text with a cached copy. ManagedStrategy sends edits to a mask
 * manager and later copies the manager's display text and cursor back into the document.
 * TextInputHandler does the caret arithmetic, word and surrogate stepping, clipboard work and line
 * insertion and removal that both paths share, while the document, caret, view info, providers and
 * undo manager are created on first use and a counter lock keeps programmatic value assignment
 * from raising change notifications.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Media;
using System.Text;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.Utils.DirectXPaint;
using DevExpress.Utils.DPI;
using DevExpress.Utils.Paint;
using DevExpress.LookAndFeel;
using DevExpress.Skins;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Native;
using DevExpress.XtraEditors.TextEdit;
using DevExpress.XtraEditors.TextEditController.Caret;
using DevExpress.XtraEditors.TextEditController.InputHandler;
using DevExpress.XtraEditors.TextEditController.Rendering.DirectX;
using DevExpress.XtraEditors.TextEditController.Rendering.Uniscribe;
using DevExpress.Data.Mask;
using DevExpress.XtraEditors.Mask;
using DevExpress.XtraEditors.TextEditController.Utils;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.Data.Utils;
using DevExpress.Portable.Input;
using DevExpress.XtraEditors.Senders;
using DevExpress.XtraEditors.TextEditController.IME;

namespace DevExpress.XtraEditors.TextEditController {
    /// <summary>
    /// Position and index queries in the style of a standard text box. The controller implements
    /// them explicitly through TextInputHandler, where a flat character index counts every line
    /// break between document lines as two characters.
    /// </summary>
    public interface ITextEditNavigator {
        int GetCharIndexFromPosition(Point pos);
        int GetLineFromCharIndex(int charIndex);
        Point GetPositionFromCharIndex(int charIndex);
        int GetFirstCharIndexFromLine(int lineIndex);
        int GetLineLength(int charIndex);
        Point GetScrollPosition();
        Rectangle GetTextAreaBounds();
        /// <summary>
        /// Raised from OnPaint after the owner's painter has drawn, so subscribers draw on top of
        /// the finished text.
        /// </summary>
        event TextEditPaintExEventHandler PaintEx;
        int GetFirstCharIndexOfCurrentLine();
        void AppendText(string text);
        char GetCharFromPosition(Point pt);
    }
}

namespace DevExpress.XtraEditors.TextEditController {
    /// <summary>
    /// The controller is also the IDirectXClient that its own DirectXProvider calls back for
    /// handle, size and painting, and the ITextEditPropertiesProvider that text providers read
    /// layout settings from.
    /// </summary>
    public class TextEditController : IDirectXClient, ITextEditNavigator, ITextEditPropertiesProvider, IDisposable {
        #region Fields
        /// <summary>
        /// Last key code seen by OnKeyDown. F24 serves as the "no navigation key" value: OnKeyUp
        /// and both Select overloads put it back, and UpdateCaretPosition only repositions without
        /// scrolling while it holds F24 or a modifier key.
        /// </summary>
        internal Keys inputKey = Keys.F24;
        private bool acceptsReturn = true;
        private bool acceptsTab = true;
        private bool wordWrap = true;
        private bool shortcutsEnabled = true;
        private bool allowAnimations = true;
        /// <summary>
        /// Stored and returned by ScrollBarMode only; nothing else in this class reads it.
        /// </summary>
        private Win32.ScrollBarMode scrollBarMode = Win32.ScrollBarMode.Default;
        internal readonly object AnimationId = new object();
        /// <summary>
        /// Value of the window message that BeforeWndProc intercepts to show the owner's context
        /// menu.
        /// </summary>
        private const int WM_CONTEXTMENU = 123;
        /// <summary>
        /// UpdateMask fills exactly one of MaxLength and MaxLengthForStringMasks from the owner's
        /// limit and zeroes the other. With masked input on and an owner limit of 10, MaxLength is
        /// 10 and MaxLengthForStringMasks is 0; with masked input off the values swap.
        /// </summary>
        internal int MaxLength;
        /// <summary>
        /// Checked in OnManagerEditTextChanging, where it caps the length of string values produced
        /// by the mask manager.
        /// </summary>
        internal int MaxLengthForStringMasks;
        private ITextEditControllerOwner owner;
        /// <summary>
        /// Owns the mask settings and the mask manager, and forwards the manager's change and edit
        /// events back to this controller.
        /// </summary>
        private readonly TextEditControllerMaskManagerHolder maskManagerHolder;
        private bool readOnly;
        private UndoManager undoManager;
        private UniscribeTextProvider textProvider;
        private DirectXProvider dxProvider;
        private TextEditAutoCompleteProvider autoCompleteProvider;
        #endregion Fields

        /// <summary>
        /// The animator and mask holder are built before UpdateFont because setting Font calls
        /// OnFontChanged, which touches Animator and the lazily created Caret. The embedded look
        /// and feel is created last and synced to the owner's active skin.
        /// </summary>
        public TextEditController(ITextEditControllerOwner owner) {
            this.owner = owner;
            animator = new TextEditAnimator(this);
            maskManagerHolder = new TextEditControllerMaskManagerHolder(this);
            UpdateFont(owner.Instance.Font, owner.Instance.ScaleDPI.ScaleDpi);
            ResetMousePosition();
            elementsLookAndFeel = CreateElementsLookAndFeel();
            elementsLookAndFeel.Update(LookAndFeel?.ActiveLookAndFeel);
        }
        public ITextEditControllerOwner Owner {
            get { return owner; }
        }
        /// <summary>
        /// Gate for window message handling: BeforeWndProc ignores every message and ProcessCmdKey
        /// skips the remove-word shortcut until SetAvailable is called, and Dispose clears it
        /// again.
        /// </summary>
        public bool Available { get; private set; }
        public void SetAvailable() {
            Available = true;
        }
        public void ResetAvailable() {
            Available = false;
        }

        #region strategies
        /// <summary>
        /// Both strategies are created on first use and kept, so switching the holder's flag back
        /// and forth reuses the same instances until ClearStrategies drops them.
        /// </summary>
        private MaskStrategy.SimpleStrategy _strategySimple;
        private MaskStrategy.ManagedStrategy _strategyManaged;
        internal void ClearStrategies() { _strategyManaged = null; _strategySimple = null; }
        private MaskStrategy GetSimpleStrategy() {
            if(_strategySimple == null) {
                _strategySimple = new MaskStrategy.SimpleStrategy(this);
                // Records the current document text as the baseline, so the first
                // DoAfterTextChanged compares against the text at creation instead of null and
                // does not report a change that already happened.
                _strategySimple.CatchUpAfterCreation();
            }
            return _strategySimple;
        }
        private MaskStrategy GetManagedStrategy() {
            if(_strategyManaged == null) {
                _strategyManaged = new MaskStrategy.ManagedStrategy(this);
            }
            return _strategyManaged;
        }
        /// <summary>
        /// Chosen again on every access from the holder's UseSimpleMaskStrategy flag, so a mask
        /// change takes effect on the next call without any explicit switch.
        /// </summary>
        private MaskStrategy CurrentMaskStrategy {
            get {
                if(maskManagerHolder.UseSimpleMaskStrategy) {
                    return GetSimpleStrategy();
                }
                return GetManagedStrategy();
            }
        }
        /// <summary>
        /// The mask manager that ManagedStrategy reads and drives; it comes from the holder, not
        /// from this class.
        /// </summary>
        internal DevExpress.Data.Mask.MaskManager ActualManager { get { return maskManagerHolder.ActualManager; } }
        #endregion strategies

        #region Mask+
        public MaskProperties Mask { get { return maskManagerHolder.Mask; } }
        /// <summary>
        /// Pulls casing, length limits and mask settings from the owner. When always is false each
        /// value is only assigned if it actually differs; while the null value prompt is shown the
        /// casing is forced to Normal.
        /// </summary>
        protected internal virtual void UpdateMask(bool always) {
            Owner.OnUpdateMaskSettings(always);
            var casing = Owner.IsShowNullValuePrompt() ? CharacterCasing.Normal : Owner.CharacterCasing;
            if(always || CharacterCasing != casing) CharacterCasing = casing;
            var maxLengthValue = Owner.UseMaskedInput ? Owner.MaxLength : 0;
            MaxLengthForStringMasks = Owner.UseMaskedInput ? 0 : Owner.MaxLength;
            if(always || MaxLength != maxLengthValue) MaxLength = maxLengthValue;
            if(Owner.UseMaskBox) {
                MaskProperties properties = Owner.Mask;
                // When the owner's mask differs it is copied into the local settings; when it
                // already matches, EnsureManager is still called with the repository item so a
                // manager exists for the current properties.
                if(!Mask.Equals(properties)) {
                    Mask.Assign(properties);
                } else {
                    var repo = Owner.Properties as RepositoryItemTextEdit;
                    if(repo != null) {
                        maskManagerHolder.EnsureManager(properties, repo);
                    }
                }
            }
        }
        /// <summary>
        /// Handler for the holder's local edit action event: in read-only mode the action is
        /// cancelled; otherwise, unless already cancelled, the owner is told a pending edit was
        /// performed.
        /// </summary>
        private void OnLocalEditAction(object sender, CancelEventArgs e) {
            if(ReadOnly) {
                e.Cancel = true;
                return;
            }
            if(e.Cancel)
                return;
            Owner.PendingEditActionPerformed();
        }
        /// <summary>
        /// Runs before the mask manager commits a new value. Changes made under the assign-value
        /// lock pass without any check, since they come from code, not from the user.
        /// </summary>
        void OnManagerEditTextChanging(object sender, MaskChangingEventArgs e) {
            if(IsAssignValueLock)
                return;
            if(ReadOnly) {
                e.Cancel = true;
                return;
            }
            // The length cap only cancels a change that grows the text beyond the limit. With a
            // limit of 5, "abc" to "abcdef" is cancelled, but "abcdefg" to "abcdef" passes because
            // the old text is longer, so over-long text can still be shortened.
            if(MaxLengthForStringMasks > 0) {
                var newStr = e.NewValue as string;
                if((newStr != null) && (newStr.Length > MaxLengthForStringMasks)) {
                    var oldStr = e.OldValue as string;
                    if((oldStr == null) || (oldStr.Length <= newStr.Length)) {
                        e.Cancel = true;
                        return;
                    }
                }
            }
            // The manager's arguments are wrapped for the owner's event, and Cancel and NewValue
            // are copied back so the owner can veto or replace the value the manager will use.
            var ea = new ChangingEventArgs(e.OldValue, e.NewValue, e.Cancel);
            ea.ModifiedByUser = Owner.Instance.GetModifiedByUser();
            OnEditTextChanging(ea);
            e.Cancel = ea.Cancel;
            e.NewValue = ea.NewValue;
        }
        /// <summary>
        /// The manager reports a committed change; OnEditTextChanged forwards it unless an assign
        /// lock is held.
        /// </summary>
        void OnManagerEditTextChanged(object sender, EventArgs e) {
            OnEditTextChanged();
        }
        /// <summary>
        /// Returns the edit text unless the current strategy reports that value and text differ;
        /// SimpleStrategy never reports that, so it always gets the text.
        /// </summary>
        public virtual object GetEditValue() {
            if(!IsShouldUseEditValue) return EditText;
            return EditValue;
        }
        /// <summary>
        /// Passed as a method group to the owner in OnEditTextChanged, so the owner decides when
        /// the value is actually computed.
        /// </summary>
        protected virtual object GetEditControllerValue() {
            return Owner.QueryMaskEditValue(GetEditValue());
        }
        /// <summary>
        /// Both accessors go through the strategy: the document text for SimpleStrategy, the
        /// manager's current edit text for ManagedStrategy.
        /// </summary>
        public string EditText {
            get {
                return CurrentMaskStrategy.GetEditText();
            }
            set {
                // The lock makes change handlers return early while code assigns the value;
                // try/finally keeps the counter balanced if the strategy throws.
                AssignValueLock();
                try {
                    CurrentMaskStrategy.SetEditText(value);
                } finally {
                    AssignValueUnLock();
                }
            }
        }
        /// <summary>
        /// Under ManagedStrategy this is the manager's typed value; under SimpleStrategy it is just
        /// the text, and setting it stores ToString of the value.
        /// </summary>
        public object EditValue {
            get {
                return CurrentMaskStrategy.GetEditValue();
            }
            set {
                AssignValueLock();
                try {
                    CurrentMaskStrategy.SetEditValue(value);
                } finally {
                    AssignValueUnLock();
                }
            }
        }
        /// <summary>
        /// True only when the mask manager's value was not assigned as formatted text, telling
        /// callers to use EditValue instead of EditText.
        /// </summary>
        public bool IsShouldUseEditValue {
            get {
                return CurrentMaskStrategy.GetIsEditValueDifferFromEditText();
            }
        }
        /// <summary>
        /// While ignoreMask is set, ManagedStrategy shows the document's own text and skips syncing
        /// from the manager's display text and cursor.
        /// </summary>
        protected bool IsUpdateVisualStateSupressed {
            get {
                return ignoreMask;
            }
        }
        /// <summary>
        /// Writes text into the document without touching the mask manager. When the mask is being
        /// ignored the argument is replaced by the stored override text, so any caller ends up
        /// showing that text.
        /// </summary>
        internal void ForceVisibleText(string value) { 
            if(ignoreMask) {
                 value = displayText;
            }
            if(String.IsNullOrEmpty(value)) {
                Caret.State.ClearSelection();
                Caret.State.SetPosition(0, 0);
            }
            Document.SetText(value, true, true);
        }
        /// <summary>
        /// Sets ignoreMask, so the override stays in place until SetEditValue is called again with
        /// ignoreMask false.
        /// </summary>
        public void OverrideDisplayText(string overrideText) {
            ignoreMask = true;
            displayText = overrideText;
            ForceVisibleText(overrideText);
        }
        private string VisibleText {
            get {
                return CurrentMaskStrategy.GetVisibleText();
            }
        }
        bool ignoreMask;
        string displayText;
        /// <summary>
        /// Assigns a value from outside. ignoreMask is stored first because the strategy's setters
        /// sync the visible state and check that flag while running.
        /// </summary>
        public virtual void SetEditValue(object editValue, string displayText, bool ignoreMask, bool isNullValue) {
            AssignValueLock();
            try {
                this.ignoreMask = ignoreMask;
                if(ignoreMask)
                    this.displayText = displayText;
                // The select-all state is captured before the new value is written, since writing
                // the value can change what is selected.
                var keepSelection = KeepSelection();
                // Typed values go through EditValue, otherwise displayText goes through EditText;
                // both setters take the assign lock again, which nests because it is a counter.
                if(IsShouldUseEditValue) {
                    EditValue = editValue;
                } else {
                    EditText = displayText;
                }
                if(ignoreMask)
                    ForceVisibleText(displayText);
                // Select-all is restored only at run time with a live window handle, not while
                // loading or in the designer.
                if(!Owner.Instance.IsLoading && !Owner.Instance.IsDesignMode && Owner.Instance.IsHandleCreated) {
                    if(keepSelection) SelectAll();
                }
            } finally {
                AssignValueUnLock();
            }
        }
        /// <summary>
        /// SimpleStrategy answers from the caret state; ManagedStrategy reports true when the
        /// selected text equals the whole text.
        /// </summary>
        protected virtual bool KeepSelection() {
            return CurrentMaskStrategy.GetIsSelectAllMode();
        }
        internal bool IsManagerCreated { get { return maskManagerHolder.IsManagerCreated; } }
        #endregion Mask+

        #region Style info
        private TextEditAnimator animator;
        /// <summary>
        /// The DirectX provider is dropped and the handle recreated; OnHandleCreated then
        /// initializes a provider and text provider that match the new paint mode.
        /// </summary>
        internal void OnPaintEngineChanged() {
            DestroyDirectXProvider();
            owner.RecreateHandle();
        }
        /// <summary>
        /// Rebuilds the text provider so its type matches the DirectX state: the old one releases
        /// its resources, the paint appearance font is applied at the current DPI, the caret is
        /// resized to the new font height, cached animation bitmaps are dropped and the document is
        /// marked for relayout.
        /// </summary>
        internal void UpdateTextProvider() {
            if(textProvider != null)
                textProvider.DisposeResources();
            textProvider = CreateTextProvider();
            DevExpress.Utils.AppearanceObject appearance = owner.Instance.ViewInfo.PaintAppearance;
            UpdateFont(appearance.GetFont(), owner.Instance.ScaleDPI.ScaleDpi);
            Caret.SetCaretSize(textProvider.FontMetrics.Height);
            Animator.ReleaseAnimationBitmaps();
            Reset();
        }
        #endregion
        /// <summary>
        /// Runs before the owner's default window procedure. Returns true when the message has been
        /// fully handled and must not be passed on; returns false for everything the owner should
        /// still process.
        /// </summary>
        public bool BeforeWndProc(ref Message m) {
            if(!Available) return false;
            if(m.Msg == 0x0100) { // WM_KEYDOWN
                if(NativeMethods.GetInt(m.WParam) == (int)Keys.ShiftKey) {
                    // A fixed lParam value on a Shift key-down is taken to mean the left Shift
                    // key; CheckTextDirection reads this flag on key-up to choose the text
                    // direction.
                    bool leftShift = NativeMethods.GetInt(m.LParam) == 0x002A0001;
                    this.InputHandler.LastLeftShiftPressed = leftShift;
                }
            }
            if(m.Msg == 0x0201) // WM_LBUTTONDOWN
                isFocusedBeforeMouseDown = Caret.Visible;
            if(m.Msg == WM_CONTEXTMENU) {
                Point point = NativeMethods.GetPoint(m.LParam);
                // A point of (-1, -1) in the message is kept as is; any other point is replaced
                // with the current cursor position converted to client coordinates before the
                // owner is asked to show its menu.
                point = point == new Point(-1, -1) ? point : Owner.Instance.PointToClient(Control.MousePosition);
                if(Owner != null && Owner.ShowMenu(point))
                    return true;
            }
            // The DirectX provider gets the first chance at every remaining message.
            if(DirectXProvider.BeforeWndProc(ref m)) return true;
            char passwordChar;
            // The effective password character comes from TryGetPasswordChar and the configured
            // one from fPasswordChar.
            TryGetPasswordChar(out passwordChar);
            // IME messages go to the IME processor only when the two characters match and the
            // editor is editable. They differ when the system password character is in use, or
            // when a non-zero custom password character is currently revealed by ShowPassword.
            if(IMEProcessor.IsImeMessage(m) && passwordChar == fPasswordChar && !ReadOnly) {
                if(ImeProcessor.ProcessMessage(m))
                    return true;
            }
            // All other messages, including edit messages such as paste, undo and selection, go to
            // the strategy; the method still returns false so the owner processes them normally
            // afterwards.
            CurrentMaskStrategy.DoWndProc(ref m);
            return false;
        }
        /// <summary>
        /// Gives the DirectX provider a pass after the owner's default processing.
        /// </summary>
        protected internal void AfterWndProc(ref Message m) {
            DirectXProvider.AfterWndProc(ref m);
        }
        /// <summary>
        /// With word wrap the line breaks depend on the width, so the whole layout is marked dirty;
        /// without it only the selection display is refreshed at once. The scroll bars are told
        /// about the resize in both cases.
        /// </summary>
        protected internal virtual void OnSizeChanged(EventArgs e) {
            if(WordWrap)
                Document.IsDirty = true;
            else
                ViewInfo.UpdateSelectionState = UpdateSelectionState.Immediate;
            ViewInfo.NotifyScrollBars(ScrollNotifyAction.AutoSize);
        }

        /// <summary>
        /// Tears down in order: mask manager, document reference, animations and animator,
        /// autocomplete popup provider, look and feel, scroll info, text and DirectX providers.
        /// Availability is cleared last, so later messages are ignored by BeforeWndProc.
        /// </summary>
        public void Dispose() {
            maskManagerHolder.Reset();
            document = null;
            if(animator != null) {
                // Each animation is removed before the animator itself is disposed, and the field
                // is nulled so OnLookAndFeelChanged skips it afterwards.
                animator.RemoveBlinkAnimation();
                animator.RemoveCaretMoveAnimation();
                animator.RemoveSelectionAnimation();
                animator.RemoveLabelAnimation();
                animator.Dispose();
                animator = null;
            }
            if (autoCompleteProvider != null) {
                autoCompleteProvider.Dispose(); 
                autoCompleteProvider = null;
            }
            if (elementsLookAndFeel != null)
                elementsLookAndFeel.Dispose();
            if(ViewInfo != null)
                ViewInfo.ReleaseScrollInfo();
            DisposeHelper.Dispose(ref textProvider);
            DestroyDirectXProvider();
            ResetAvailable();
        }
        private void DestroyDirectXProvider() {
            DisposeHelper.Dispose(ref dxProvider);
        }
        /// <summary>
        /// DirectX painting is forced when the editor sits in a DirectX form, detected either by
        /// the control itself or by the provider; otherwise the owner's setting decides.
        /// </summary>
        protected virtual bool GetUseDirectXPaint() {
            if(Owner.Instance.IsInDirectXForm || DirectXProvider.IsInDirectXForm(Owner.Instance))
                return true;
            return owner.UseDirectXPaint;
        }
        /// <summary>
        /// Runs when the window handle exists: scroll bar handles are created, DirectX is
        /// initialized if requested and not yet done, and only then is the text provider rebuilt,
        /// so it is created as a DirectX provider when DirectX came up.
        /// </summary>
        public void OnHandleCreated() {
            if(ViewInfo != null)
                ViewInfo.ScrollInfo.CreateHandles();
            if(GetUseDirectXPaint() && !DirectXProvider.Initialized) {
                DirectXProvider.Initialize();
            }
            UpdateTextProvider();
            bool enableDirectXMode = DirectXProvider.Enabled;
            Document.IsDirectXMode = enableDirectXMode;
            // Optimized double buffering is switched off while DirectX draws, and on again for GDI
            // painting.
            Owner.SetStyle(ControlStyles.OptimizedDoubleBuffer, !enableDirectXMode);
        }
        internal protected void OnHandleDestroyed() {
            DestroyDirectXProvider();
        }
        private ScrollBars scrollBars;
        /// <summary>
        /// Assignments are only stored for multiline editors; since Multiline returns false here, a
        /// single-line editor keeps its scroll bar setting unchanged. A stored change resets the
        /// layout and recalculates the view info.
        /// </summary>
        [DefaultValue(ScrollBars.None)]
        public ScrollBars ScrollBars {
            get { return scrollBars; }
            set {
                if(Multiline) {
                    scrollBars = value;
                    Reset();
                    ViewInfo.CalcViewInfo();
                }
            }
        }
        /// <summary>
        /// Reads and writes go to the text provider, creating it on first use; setting the font
        /// also resizes the caret and resets layout through OnFontChanged.
        /// </summary>
        public Font Font {
            get { return TextProvider.FontMetrics.Font; }
            set {
                TextProvider.SetFont(value);
                OnFontChanged();
            }
        }
        /// <summary>
        /// The caret height follows the font's line height, and cached animation bitmaps are
        /// released because they were drawn with the old font.
        /// </summary>
        protected virtual void OnFontChanged() {
            Caret.SetCaretSize(TextProvider.FontMetrics.Height);
            Animator.ReleaseAnimationBitmaps();
            Reset();
        }
        /// <summary>
        /// Returns 0 for a document without text instead of measuring the string that Text builds.
        /// </summary>
        public int TextLength {
            get {
                if(!Document.HasText) return 0;
                return Text.Length;
            }
        }
        public bool AcceptsReturn {
            get { return acceptsReturn; }
            set {
                acceptsReturn = value;
            }
        }
        public virtual bool AcceptsTab {
            get { return acceptsTab; }
            set {
                acceptsTab = value;
            }
        }
        /// <summary>
        /// Under ManagedStrategy these read the manager's selection while a sync is pending, so
        /// callers see the new selection before the document catches up; setting either also
        /// repaints.
        /// </summary>
        public int SelectionStart {
            get {
                return CurrentMaskStrategy.GetSelectionStart();
            }
            set {
                CurrentMaskStrategy.SetSelectionStart(value);
                Invalidate();
            }
        }
        public int SelectionLength {
            get {
                return CurrentMaskStrategy.GetSelectionLength();
            }
            set {
                CurrentMaskStrategy.SetSelectionLength(value);
                Invalidate();
            }
        }
        /// <summary>
        /// Work directly on the caret state and bypass the mask strategy; SimpleStrategy's
        /// selection accessors map to these.
        /// </summary>
        public int CaretSelectionStart {
            get {
                return Caret.State.GetTextSelectionStart();
            }
            set {
                Caret.State.SetTextSelectionStart(value);
                Invalidate();
            }
        }
        public int CaretSelectionLength {
            get {
                return Caret.State.GetTextSelectionLength();
            }
            set {
                Caret.State.SetTextSelectionLength(value);
                Invalidate();
            }
        }

        /// <summary>
        /// A single-line editor never wraps, whatever value was stored.
        /// </summary>
        public virtual bool WordWrap {
            get { 
                if(!Multiline)
                    return false;
                return wordWrap; 
            }
            set {
                // A real change marks the layout dirty. Without a handle the recalculation waits
                // until the next paint or CheckViewInfo; with a handle the lines are recalculated
                // at once with a temporary graphics cache, and bounds are recomputed only if lines
                // were actually rebuilt.
                if(wordWrap == value)
                    return;
                wordWrap = value;
                Reset();
                if(!Owner.Instance.IsHandleCreated)
                    return;
                using(GraphicsCache cache = DirectXProvider.CreateGraphicsCache(Owner.Instance.CreateGraphics(), Owner.Instance.ScaleDPI)) {
                    bool isRebuild = InputHandler.RecalcLines(cache);
                    if(isRebuild) {
                        ViewInfo.CalcTextAreaBounds();
                        ViewInfo.CalcViewInfo(cache.Graphics);
                    }
                }
            }
        }
        /// <summary>
        /// Only a real change triggers OnReadOnlyChanged, so assigning the same value twice does
        /// not reset the visual state.
        /// </summary>
        public bool ReadOnly {
            get { return readOnly; }
            set {
                if(readOnly == value) return;
                readOnly = value;
                OnReadOnlyChanged(value);
            }
        }
        /// <summary>
        /// Entering read-only shows either the read-only look or the inactive look, depending on
        /// the owner's UseReadOnlyAppearance. SetState may still replace this with the grid's
        /// inplace state.
        /// </summary>
        private void OnReadOnlyChanged(bool readOnly) {
            if(readOnly) {
                if(Owner.UseReadOnlyAppearance)
                    SetState(TextEditObjectState.ReadOnly);
                else {
                    SetState(TextEditObjectState.Inactive);
                }
                return;
            }
            // When leaving read-only and the visual state carries no ReadOnly bit, the state is
            // rebuilt from focus: the selected state when focused, 0 otherwise.
            if((ElementsLookAndFeel.State & TextEditObjectState.ReadOnly) == 0) {
                ObjectState state = owner.Instance.Focused ? GetSelectedState() : 0;
                ElementsLookAndFeel.SetState(state);
                return;
            }
            // Otherwise only the ReadOnly and Inactive bits are cleared and every other bit, such
            // as Disabled, is kept.
            ElementsLookAndFeel.SetState(ElementsLookAndFeel.State & ~(TextEditObjectState.ReadOnly | TextEditObjectState.Inactive));
        }
        /// <summary>
        /// True when either the editor itself is read-only or its visual state carries the ReadOnly
        /// bit.
        /// </summary>
        public bool ReadOnlyState {
            get { return readOnly || ((ElementsLookAndFeel.State & TextEditObjectState.ReadOnly) != 0); }
        }
        protected internal virtual bool ShouldBeepOnError { get { return Owner.BeepOnError; } }
        #region Shortcuts
        int[] shortcutsToDisable;
        public virtual bool ShortcutsEnabled {
            get { return shortcutsEnabled; }
            set {
                // The list is created on the first assignment. The flag starts as true and can
                // only become false through this setter, so the list always exists when
                // ProcessCmdKey reads it with shortcuts disabled.
                if(shortcutsToDisable == null) {
                    shortcutsToDisable = new int[] { 131162, 131139, 131160, 131158, 131137, 131148, 131154, 131141, 131161, 131080, 131118, 65582, 65581, 131146 };
                }
                shortcutsEnabled = value;
            }
        }
        #endregion Shortcuts


        /// <summary>
        /// With HideSelection off the selection is always drawn; with it on, only while text input
        /// has focus or the context menu is open.
        /// </summary>
        protected internal virtual bool ShowSelection {
            get {
                if (!Owner.HideSelection) return true;
                return Owner.IsTextInputFocused || Owner.IsContextMenuVisible;
            }
        }

        #region PasswordChar
        /// <summary>
        /// The custom password character; '\0' means none. BeforeWndProc compares the effective
        /// character against it when deciding on IME handling.
        /// </summary>
        protected char fPasswordChar;
        private bool useSystemPasswordChar;
        /// <summary>
        /// Assignments are ignored while the system password character is in use; a real change
        /// resets the layout because every visible glyph changes.
        /// </summary>
        public virtual char PasswordChar {
            get { return fPasswordChar; }
            set {
                if(useSystemPasswordChar || PasswordChar == value) return;
                fPasswordChar = value;
                Reset();
            }
        }
        /// <summary>
        /// Drops cached measurements and marks the document dirty; the actual relayout happens on
        /// the next CheckViewInfo or paint.
        /// </summary>
        public void Reset() {
            Document.ResetCache();
            Document.IsDirty = true;
        }

        public virtual bool UseSystemPasswordChar {
            get { return useSystemPasswordChar; }
            set {
                if(UseSystemPasswordChar == value) return;
                useSystemPasswordChar = value;
                Reset();
            }
        }
        /// <summary>
        /// Precedence: a revealed password shows plain text, then a non-zero custom character, then
        /// the fixed system character. The result is false only when plain text should be drawn.
        /// </summary>
        public virtual bool TryGetPasswordChar(out char passwordChar) {
            if(ShowPassword) {
                passwordChar = '\0';
                return false;
            }
            if(!UseSystemPasswordChar) {
                passwordChar = PasswordChar;
                return passwordChar != '\0';
            }
            passwordChar = '●';
            return true;
        }
        #endregion PasswordChar
        /// <summary>
        /// Turning animations off removes the caret blink, but only if the caret exists; the caret
        /// is not created just to switch blinking off.
        /// </summary>
        public bool AllowAnimations {
            get { return allowAnimations; }
            set {
                if(allowAnimations == value) return;
                if(!value && caret != null)
                    Animator.RemoveBlinkAnimation();
                allowAnimations = value;
            }
        }
        public Win32.ScrollBarMode ScrollBarMode {
            get { return scrollBarMode; }
            set {
                if(ScrollBarMode == value) return;
                scrollBarMode = value;
            }
        }
        #region Multiline
        /// <summary>
        /// Converts between the document text and an array of lines with LinesConverter in both
        /// directions, so setting Lines replaces the whole text.
        /// </summary>
        public string[] Lines {
            get { return LinesConverter.TextToLines(Text); }
            set { Text = LinesConverter.LinesToText(value); }
        }
        #endregion Multiline
        /// <summary>
        /// One line of text plus one pixel plus the label space. A 16-pixel line with a label 14
        /// pixels tall gives 16 + 1 + 14 = 31.
        /// </summary>
        public int PreferredContentHeight {
            get {
                int lineHeight = TextProvider.FontMetrics.Height;
                int result = lineHeight + 1 + TopPadding;
                return result;
            }
        }
        /// <summary>
        /// Space reserved above the text for the label: none without a label, otherwise one
        /// DPI-scaled pixel plus a font height.
        /// </summary>
        internal int TopPadding {
            get {
                if(!HasLabel) return 0;
                int verticalSpace = Owner.Instance.ScaleInteger(1);
                var opt = Owner.Options;
                // The shifted label font wins when set, then the normal label font, and the
                // editor's own font is the fallback. With scale 1 and a 13-pixel label font the
                // result is 14.
                if(opt.ShiftedLabelAppearance.Options.UseFont) {
                    verticalSpace += ViewInfo.CalcFontHeight(opt.ShiftedLabelAppearance.GetFont());
                } else if(opt.LabelAppearance.Options.UseFont) {
                    verticalSpace += ViewInfo.CalcFontHeight(opt.LabelAppearance.GetFont());
                } else {
                    verticalSpace += textProvider.FontMetrics.Height;
                }
                return verticalSpace;
            }
        }
        internal bool HasLabel {
            get { return !String.IsNullOrEmpty(Label); }
        }
        internal string Label {
            get { return Owner.Options.Label; }
        }
        /// <summary>
        /// Always false here; WordWrap, ScrollBars, Up and Down, Page keys, Enter and Tab handling
        /// all depend on it.
        /// </summary>
        public virtual bool Multiline {
            get { return false; }
        }
        public string Text {
            get { return Document.ToString(); }
            set { SetDocumentText(value); }
        }
        /// <summary>
        /// The selection is cleared before the text is replaced so it cannot refer to removed text;
        /// the caret goes to the end of the new text afterwards.
        /// </summary>
        protected virtual void SetDocumentText(string value) {
            Caret.State.ClearSelection();
            Document.SetText(value, true, true);
            // A dirty document means the owner's layout is out of date, so its view info is
            // flagged not ready.
            if(Document.IsDirty)
                Owner.Instance.ViewInfo.IsReady = false;
            Caret.State.SetCaretToTextEnd();
        }
        /// <summary>
        /// SimpleStrategy reports whether the undo manager is enabled; ManagedStrategy inherits
        /// that same answer.
        /// </summary>
        internal bool CanUndo {
            get {
                return CurrentMaskStrategy.GetCanUndo();
            }
        }
        /// <summary>
        /// Created on first use through the overridable factory.
        /// </summary>
        internal UndoManager UndoManager {
            get {
                if(undoManager == null)
                    undoManager = CreateUndoManager();
                return undoManager;
            }
        }
        internal virtual UndoManager CreateUndoManager() {
            return new UndoManager(this);
        }
        /// <summary>
        /// Reading builds the text from the caret's selection across lines; writing removes the
        /// selection and inserts the new text at the caret.
        /// </summary>
        public string SelectedText {
            get {
                return InputHandler.GetSelectedText();
            }
            set {
                // Text is never null here because it is built from the document, so this
                // assignment does not run in practice.
                if(Text == null)
                    Text = string.Empty;
                InputHandler.SetSelectedText(value);
            }
        }

        /// <summary>
        /// Gets default cursor for TextEdits.
        /// </summary>
        public Cursor DefaultCursor {
            // Null outside the text area, so the owner's own cursor applies there; the flag is
            // updated on mouse move and mouse leave.
            get {
                if(IsMouseInTextArea)
                    return Cursors.IBeam;
                return null;
            }
        }
        /// <summary>
        /// Created on first use with the type that fits the DirectX state at that moment;
        /// CheckTextProvider replaces it when that state later changes.
        /// </summary>
        internal UniscribeTextProvider TextProvider {
            get {
                if(textProvider == null)
                    textProvider = CreateTextProvider();
                return textProvider;
            }
        }
        /// <summary>
        /// A DirectX provider is used only when the DirectX provider reports itself enabled,
        /// otherwise the Uniscribe one.
        /// </summary>
        internal virtual UniscribeTextProvider CreateTextProvider() {
            if(DirectXProvider.Enabled)
                return new DirectXTextProvider(this);
            return new UniscribeTextProvider(this);
        }
        #region IDirectXClient
        bool IDirectXClient.IsDesignMode { get { return Owner.Instance.IsDesignMode; } }

        /// <summary>
        /// The IDirectXClient members forward to the owner control, so the DirectX provider works
        /// against the real window, size, colors and threading state.
        /// </summary>
        IntPtr IDirectXClient.Handle {
            get { return Owner.Instance.Handle; }
        }

        Size IDirectXClient.ClientSize {
            get { return Owner.Instance.ClientSize; }
            set { Owner.Instance.ClientSize = value; }
        }

        /// <summary>
        /// Reports the provider's own Enabled state.
        /// </summary>
        bool IDirectXClient.UseDirectXPaint {
            get { return DirectXProvider.Enabled; }
            set { ; }
        }

        DirectXProvider IDirectXClient.DirectXProvider {
            get { return DirectXProvider; }
        }
        Color IDirectXClient.BackColor {
            get { return Owner.Instance.BackColor; }
        }
        bool IDirectXClient.IsHandleCreated {
            get { return Owner.Instance.IsHandleCreated; }
        }
        bool IDirectXClient.InvokeRequired {
            get { return Owner.Instance.InvokeRequired; }
        }
        DirectXScroller IDirectXClient.GetDirectXScroller() {
            return null;
        }


        bool IsInForcedPaint { get; set; }
        Control IDirectXClient.Control { get { return Owner.Instance; } }
        void IDirectXClient.GdipInvalidate() {
            Owner.Instance.Invalidate();
        }

        void IDirectXClient.RecreateHandle() {
            Owner.RecreateHandle();
        }

        void IDirectXClient.OnDirectXPaintDisabled() {
        }

        void IDirectXClient.OnDirectXPaintEnabled() {
        }

        void IDirectXClient.ReleaseDirectXResources() {
        }

        Graphics IDirectXClient.CreateGraphics() {
            return Owner.Instance.CreateGraphics();
        }

        /// <summary>
        /// DirectX paint requests go through the same OnPaint path as GDI paint events.
        /// </summary>
        void IDirectXClient.ProcessDirectXPaint(PaintEventArgs args) {
            OnPaint(args);
        }

        /// <summary>
        /// Paints immediately onto a new graphics object. The IsInForceRedraw flag blocks reentry
        /// while painting, and nothing is done without a handle or with an empty size.
        /// </summary>
        private void ForceRedraw() {
            if(IsInForceRedraw || !Owner.Instance.IsHandleCreated) return;
            Rectangle bounds = new Rectangle(Point.Empty, Owner.Instance.Size);
            if(bounds.Width <= 0 || bounds.Height <= 0) return;
            IsInForceRedraw = true;
            try {
                using(Graphics client = Owner.Instance.CreateGraphics()) {
                    OnPaint(DirectXProvider.CreatePaintEventArgs(client, bounds));
                }
            } finally {
                IsInForceRedraw = false;
            }
        }
        #endregion IDirectXClient
        bool IsInForceRedraw { get; set; }
        #region Alignment

        /// <summary>
        /// Maps the appearance alignment to a string alignment, mirrored for right-to-left text.
        /// Center always stays Center; in right-to-left Near or Default become Far and Far becomes
        /// Near; left-to-right gives Far only for Far, Near otherwise.
        /// </summary>
        public StringAlignment ActualTextPosition {
            get {
                HorzAlignment alignment = HAlignment;
                if(alignment == HorzAlignment.Center)
                    return StringAlignment.Center;
                if(IsRightToLeft) {
                    return (alignment == HorzAlignment.Near || alignment == HorzAlignment.Default) ? StringAlignment.Far : StringAlignment.Near;
                }
                return alignment == HorzAlignment.Far ? StringAlignment.Far : StringAlignment.Near;
            }
        }
        internal HorzAlignment HAlignment { get { return Owner.Instance.ViewInfo.PaintAppearance.HAlignment; } }

        #endregion Alignment

        #region Keyboard support
        /// <summary>
        /// A direction chosen by the keyboard in CheckTextDirection overrides the control's own
        /// right-to-left setting until it is changed again.
        /// </summary>
        public bool IsRightToLeft {
            get {
                var direction = InputHandler.IsRightToLeft;
                if(direction != null) return direction.Value;
                return Owner.Instance.IsRightToLeft;
            }
        }
        #endregion Keyboard support

        #region Reinits
		/// <summary>
		/// Keeps the text provider's type in line with DirectX. Without a provider nothing is done,
		/// because it will be created with the right type on first use.
		/// </summary>
		protected internal void CheckTextProvider() {
			if(textProvider == null)
				return;
			bool isCurrentDirectX = textProvider is DirectXTextProvider;
			bool isDirectXProhibit = DirectXProvider.Enabled;
			// When the provider's type already matches the DirectX state only the line height is
			// checked; a mismatch rebuilds the provider through UpdateTextProvider.
			if(isCurrentDirectX && isDirectXProhibit || !isCurrentDirectX && !isDirectXProhibit){
				textProvider.CheckLineHeight();
				return;
            }
            UpdateTextProvider();
        }

        internal void LayoutChangedInternal() {
            Owner.Instance.LayoutChanged();
        }
        #endregion Reinits

        #region Paint
        #region PaintEx
        /// <summary>
        /// Backing event for the explicitly implemented ITextEditNavigator.PaintEx.
        /// </summary>
        event TextEditPaintExEventHandler InternalPaintEx;
        event TextEditPaintExEventHandler ITextEditNavigator.PaintEx {
            add { InternalPaintEx += value; }
            remove { InternalPaintEx -= value; }
        }
        #endregion PaintEx

        /// <summary>
        /// Default paint: the owner's painter draws the view info.
        /// </summary>
        public void OnPaint(PaintEventArgs e) {
            OnPaint(e, info => {
                Owner.Instance.Painter.Draw(info);
            });
        }
        /// <summary>
        /// One paint pass: the args get the window handle, a DPI-aware cache is opened, and the
        /// DirectX provider begins a frame; if it is not initialized the method returns, though
        /// EndDraw still runs in finally.
        /// </summary>
        public void OnPaint(PaintEventArgs e, Action<ControlGraphicsInfoArgs> draw) {
            DXPaintEventArgs args = new DXPaintEventArgs(e, Owner.Instance.Handle);
            using(var cache = new GraphicsCache(args, Owner.Instance.ScaleDPI)) {
                try {
                    cache.Cache.CheckCache();
                    RenderOperationState state = DirectXProvider.BeginDraw(cache);
                    if(state == RenderOperationState.NotInitialized) return;
                    // Lines are recalculated before drawing, so edits made since the last paint
                    // are laid out first.
                    CheckViewInfo(cache);
                    BaseControlViewInfo vi = Owner.Instance.ViewInfo;
                    ControlGraphicsInfoArgs info = new ControlGraphicsInfoArgs(vi, cache, vi.Bounds);
                    PaintBackgroundCore(cache);
                    draw(info);
                    // After the drawing callback, the internal PaintEx subscribers run first, then
                    // the owner's PaintEx event, then its plain Paint event, all on the same
                    // cache.
                    using(var args2 = new TextEditPaintExEventArgs(cache, e)) {
                        if(InternalPaintEx != null)
                            InternalPaintEx(owner, args2);
                        Owner.RaisePaintExEvent(args2);
                        Owner.RaisePaintEvent(e);
                    }
                } catch(System.Runtime.InteropServices.COMException ex) {
                    if(DirectXProvider.ShouldRecreateDevice(ex.ErrorCode)) {
                        DirectXProvider.RecreateDirectXDevice();
                    } else {
                        throw;
                    }
                } finally {
                    DirectXProvider.EndDraw();
                }
            }
        }

        /// <summary>
        /// With DirectX composition enabled the surface is cleared to transparent; otherwise it is
        /// filled with the parent's back color, so edges blend with the container.
        /// </summary>
        private void PaintBackgroundCore(GraphicsCache cache) {
            bool shouldPerformPaintBackground = !DirectXProvider.Enabled || !DirectXProvider.CompositionModeEnabled;
            cache.Clear(shouldPerformPaintBackground ? GetParentBackColor() : Color.Transparent);
        }
        protected virtual Color GetParentBackColor() {
            return DevExpress.LookAndFeel.LookAndFeelHelper.GetTransparentBackColor(Owner.Instance.LookAndFeel, Owner.Instance);
        }

        /// <summary>
        /// Needs a window handle because it creates a graphics object to measure with.
        /// </summary>
        internal void CheckViewInfo() {
            if(!Owner.Instance.IsHandleCreated) return;
            using(GraphicsCache cache = DirectXProvider.CreateGraphicsCache(Owner.Instance.CreateGraphics(), Owner.Instance.ScaleDPI))
                CheckViewInfo(cache);
        }
        /// <summary>
        /// Makes sure the provider type is current, then recalculates lines if the document is
        /// dirty. Only a real rebuild recomputes text bounds and scroll bars; the horizontal bar is
        /// skipped with word wrap because wrapped text never exceeds the width.
        /// </summary>
        void CheckViewInfo(GraphicsCache cache) {
            CheckTextProvider();
            bool isRebuild = InputHandler.RecalcLines(cache);
            if(isRebuild) {
                ViewInfo.CalcTextAreaBounds();
                if (!WordWrap) ViewInfo.UpdateHScrollBar();
                ViewInfo.UpdateVScrollBar();
            }
            // The caret is repositioned only while text input has focus.
            if(owner.IsTextInputFocused)
                UpdateCaretPosition();
        }

        /// <summary>
        /// Created on first use; DestroyDirectXProvider disposes it and clears the field, so the
        /// next access creates a fresh one.
        /// </summary>
        internal DirectXProvider DirectXProvider {
            get {
                if(dxProvider == null)
                    dxProvider = CreateDirectXProvider();
                return dxProvider;
            }
        }
        protected virtual DirectXProvider CreateDirectXProvider() {
            return new DirectXProvider(this);
        }

        internal TextEditAnimator Animator { get { return animator; } }
        #endregion

        #region Caret
        /// <summary>
        /// Sets the stored mouse position to InvalidPoint (-1000, -1000), which
        /// SetCharIndexByPosition ignores and which never equals a real move location, so the next
        /// move is always processed.
        /// </summary>
        internal void ResetMousePosition() { mousePosition = TextInputHandler.InvalidPoint; }

        private TextEditCaret caret;
        /// <summary>
        /// Created on first use unless the owner is already disposed, in which case this can return
        /// null; AllowAnimations and CaretCreated read the field for that reason.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        internal TextEditCaret Caret {
            get {
                if(caret == null && !owner.Instance.IsDisposed)
                    caret = CreateTextEditCaret();
                return caret;
            }
        }
        internal virtual TextEditCaret CreateTextEditCaret() {
            // The caret is sized to the text provider's line height, which creates the provider if
            // needed.
            return new TextEditCaret(this, TextProvider.FontMetrics.Height);
        }
        #endregion Caret
        #region Helpers

        /// <summary>
        /// View info, painter, input handler and IME processor are all created on first use and
        /// then kept for the controller's lifetime.
        /// </summary>
        TextEditControllerViewInfo controllerViewInfo;
        internal TextEditControllerViewInfo ViewInfo {
            get {
                if(controllerViewInfo == null)
                    controllerViewInfo = CreateViewInfo();
                return controllerViewInfo;
            }
        }
        protected virtual TextEditControllerViewInfo CreateViewInfo() {
            return new TextEditControllerViewInfo(Owner);
        }
        TextEditControllerPainter painter;
        internal TextEditControllerPainter Painter {
            get {
                if(painter == null) {
                    painter = CreatePainter();
                }
                return painter;
            }
        }
        protected virtual TextEditControllerPainter CreatePainter() {
            return new TextEditControllerPainter();
        }
        TextEditController.TextInputHandler inputHandler;
        internal TextEditController.TextInputHandler InputHandler {
            get {
                if(inputHandler == null)
                    inputHandler = CreateInputHandler();
                return inputHandler;
            }
        }
        /// <summary>
        /// The handler receives the owner, not the controller, and resolves the controller through
        /// owner.EditController on every access.
        /// </summary>
        protected internal virtual TextEditController.TextInputHandler CreateInputHandler() {
            return new TextEditController.TextInputHandler(owner);
        }
        IMEProcessor imeProcessor;
        internal IMEProcessor ImeProcessor {
            get {
                if (imeProcessor == null) {
                    imeProcessor = new IMEProcessor(owner);
                }
                return imeProcessor;

            }
        }

        #endregion Helpers

        #region Mouse
        /// <summary>
        /// Updated by mouse move and mouse leave; read by DefaultCursor and by ManagedStrategy to
        /// tell whether a mouse selection is in progress.
        /// </summary>
        bool IsMouseInTextArea = false;

        /// <summary>
        /// Mouse events already marked handled in their extended args are ignored.
        /// </summary>
        public virtual void OnMouseMove(MouseEventArgs e) {
            DXMouseEventArgs ee = DXMouseEventArgs.GetMouseArgs(e);
            if(ee.Handled) return;
            DoProcessMouseMove(ee);
        }

        /// <summary>
        /// Occurs when the mouse pointer is over the control and a mouse button is pressed.
        /// </summary>
        /// <param name="e">A MouseEventArgs that contains the event data.</param>
        public virtual void OnMouseDown(MouseEventArgs e) {
            // Mouse events already marked handled in their extended args are ignored.
            DXMouseEventArgs ee = DXMouseEventArgs.GetMouseArgs(e);
            if(ee.Handled) return;
            DoProcessMouseDown(ee);
        }
        /// <summary>
        /// Occurs when the mouse pointer is over the control and a mouse button is released.
        /// </summary>
        /// <param name="e">A MouseEventArgs that contains the event data.</param>
        public virtual void OnMouseUp(MouseEventArgs e) {
            // Mouse events already marked handled in their extended args are ignored.
            DXMouseEventArgs ee = DXMouseEventArgs.GetMouseArgs(e);
            if(ee.Handled) return;
            DoProcessMouseUp(ee);
        }
        public virtual void OnMouseLeave(EventArgs e) {
            DoProcessMouseLeave();
        }
        /// <summary>
        /// While a mouse drag selection runs, OnKeyDown, OnKeyUp and OnKeyPress return without
        /// doing anything.
        /// </summary>
        bool InMouseSelection = false;

        #region Mouse states
        /// <summary>
        /// Incremented by both SwitchStateOnMouseDown and DoProcessMouseDown and decremented by the
        /// matching up handlers; each decrement is guarded, so the count never goes below zero.
        /// </summary>
        int mouseDownCount = 0;
        /// <summary>
        /// Restores the selected or normal visual state after a press, but only when a press was
        /// counted.
        /// </summary>
        public void SwitchStateOnMouseUp(MouseEventArgs e) {
            if(mouseDownCount > 0) {
                SwitchState(owner.Instance.Focused ? GetSelectedState() : 0);
                mouseDownCount--;
            }
        }
        /// <summary>
        /// The count is raised before the design-mode check, so every press is balanced by a
        /// release; the pressed look appears only for a left press on a focused editor.
        /// </summary>
        public void SwitchStateOnMouseDown(MouseEventArgs e) {
            mouseDownCount++;
            if(Owner.Instance.IsDesignMode) return;
            if(owner.Instance.Focused) {
                if(e.Button == MouseButtons.Left)
                    SwitchToPressedState();
            }
        }
        public void SwitchStateOnMouseLeave(EventArgs e) {
            SwitchState(owner.Instance.Focused ? GetSelectedState() : 0);
        }
        /// <summary>
        /// A left drag on a focused editor keeps the pressed look; an unfocused editor turns hot on
        /// hover unless it already shows the selected state.
        /// </summary>
        public void SwitchStateOnMouseMove(MouseEventArgs e) {
            if(Owner.Instance.IsDesignMode) return;
            if(owner.Instance.Focused) {
                if(e.Button == MouseButtons.Left)
                    SwitchToPressedState();
            }
            else
                SwitchStateIfNotUseDefault(GetSelectedState(), ObjectState.Hot);
        }
        #endregion Mouse states
        Point mousePosition;
        /// <summary>
        /// Drag selection: the move is skipped in the designer and when the point has not changed.
        /// </summary>
        protected void DoProcessMouseMove(DXMouseEventArgs e) {
            if(owner.Instance.IsDesignMode) return;
            if(mousePosition == e.Location) return;
            if(owner.Instance.Focused) {
                if(e.Button == MouseButtons.Left) {
                    SwitchToPressedState();
                    // The old caret point is taken before the caret moves, so only the band
                    // between the old and new caret lines needs repainting.
                    Point oldCaretpos = Caret.Position;
                    mousePosition = e.Location;
                    // A left-button move without a counted press, such as a drag that started
                    // outside, only records the point and returns, skipping the scroll bar and
                    // text area updates below.
                    if(mouseDownCount <= 0) return;
                    // Selection mode is on only when there is text and the caret position is
                    // valid, and InMouseSelection blocks keyboard input for the rest of the drag.
                    Caret.State.UnderSelection = InMouseSelection = Document.HasText && Caret.IsPositionValid;
                    InputHandler.SetCharIndexByPosition(mousePosition, false);

                    Point newCaretPos = Caret.Position;
                    if(oldCaretpos != newCaretPos) {
                        Rectangle invRect;
                        Rectangle textAreaBounds = ViewInfo.TextAreaBounds;
                        // The repaint band spans both caret lines plus one line height. With the
                        // old caret at Y 20, the new one at 52 and 16-pixel lines, the band starts
                        // at 20 and is 48 pixels tall.
                        if(newCaretPos.Y > oldCaretpos.Y) {
                            invRect = new Rectangle(textAreaBounds.X, oldCaretpos.Y, textAreaBounds.Width, newCaretPos.Y - oldCaretpos.Y + TextProvider.FontMetrics.Height);
                        } else {
                            invRect = new Rectangle(textAreaBounds.X, newCaretPos.Y, textAreaBounds.Width, oldCaretpos.Y - newCaretPos.Y + TextProvider.FontMetrics.Height);
                        }

                        Owner.Instance.Invalidate(invRect);
                        Animator.CheckSelectionAnimation();
                    }
                }
            }
            else
                SwitchStateIfNotUseDefault(GetSelectedState(), ObjectState.Hot);
            ViewInfo.NotifyScrollBars(ScrollNotifyAction.MouseMove);
            IsMouseInTextArea = ViewInfo.TextAreaBounds.Contains(e.Location);
        }

        /// <summary>
        /// Picks the pressed look for the context. A grid editor using skin inplace states moves
        /// from its inplace state; other grid editors avoid the selected state; standalone editors
        /// also skip disabled and read-only states.
        /// </summary>
        private void SwitchToPressedState() {
            if(Owner.Instance.InplaceType == InplaceType.Grid) {
                if(Owner.UseSkinInplaceState) {
                    SwitchStateIfNot(GetInplaceState(), ObjectState.Pressed);
                    return;
                }
                SwitchStateIfNot(ObjectState.Selected, ObjectState.Pressed);
                return;
            }
            SwitchStateIfNotUseDefault(ObjectState.Selected, ObjectState.Pressed);
        }

        /// <summary>
        /// The press is counted first, even when returning early below, so DoProcessMouseUp stays
        /// balanced.
        /// </summary>
        protected void DoProcessMouseDown(DXMouseEventArgs e) {
            mouseDownCount++;
            if(Owner.Instance.IsDesignMode) return;
            if(!Owner.Instance.Focused) return;
            // Right-clicks leave the caret and selection alone so the context menu acts on the
            // current selection.
            if(e.Button == MouseButtons.Right) {
                return;
            }
            if(!Document.HasText) return;
            SwitchToPressedState();
            // With SelectAllOnEnter, the first left click that gives focus selects all instead of
            // placing the caret; isFocusedBeforeMouseDown was captured in BeforeWndProc.
            if(SelectAllOnEnter && e.Button == MouseButtons.Left && !isFocusedBeforeMouseDown) {
                SelectAll();
                return;
            }
            // Layout is brought up to date before the click point is turned into a character
            // index.
            CheckViewInfo();
            mousePosition = e.Location;
            if(e.Button == MouseButtons.Left) {
                switch(e.Clicks) {
                    case 1:
                        // A single click with Shift held extends the selection from its anchor;
                        // without Shift the selection is dropped and the caret moves to the
                        // clicked character.
                        if(IsShiftKeyPressed()) {
                            Caret.State.UnderSelection = true;
                        } else {
                            Caret.State.ClearSelection();
                        }
                        InputHandler.SetCharIndexByPosition(mousePosition, true);
                        break;
                    case 2:
                        InputHandler.SelectCurrentWord();
                        break;
                }
            }
            // Undo grouping restarts after a click, so typing after a caret move is not merged
            // with earlier edits.
            UndoManager.Reset();
            Invalidate();
        }
        internal bool IsAutoCompletePopupVisible {
            // False when no popup form exists yet.
            get { return AutoCompleteProvider.PopupForm?.Visible ?? false; }
        }
        public void ShowPopup() {
            if (IsAutoCompletePopupVisible) return;
            // Opens the autocomplete list as if the control-space key value had been pressed,
            // unless it is already visible.
            AutoCompleteProvider.Update(false, TextEditAutoCompleteProvider.ControlSpaceKeyValue);
        }
        public void ClosePopup() {
            AutoCompleteProvider.ClosePopupForm();
        }
        /// <summary>
        /// The visual state, mouse position and drag flag are reset only when a press was counted,
        /// so a stray release does nothing.
        /// </summary>
        protected void DoProcessMouseUp(DXMouseEventArgs e) {
            if(mouseDownCount > 0) {
                SwitchState(owner.Instance.Focused ? GetSelectedState() : 0);
                mouseDownCount--;
                ResetMousePosition();
                InMouseSelection = false;
            }
        }
        /// <summary>
        /// Hover state ends when the mouse leaves, and the cursor is no longer treated as over the
        /// text.
        /// </summary>
        protected void DoProcessMouseLeave() {
            SwitchState(owner.Instance.Focused ? GetSelectedState() : 0);
            IsMouseInTextArea = false;
        }
        bool isFocusedBeforeMouseDown;
        #endregion Mouse

        #region Document && Animation
        /// <summary>
        /// Overridable factory for the main document, called lazily by the Document property.
        /// </summary>
        protected virtual Document CreateDocument() {
            return new Document(this);
        }

        Document document;
        public Document Document {
            get {
                if(document == null)
                    document = CreateDocument();
                return document;
            }
        }

        /// <summary>
        /// A separate document holding only the label, created on first use. Its casing is forced
        /// to Normal, and OnLabelChanged refreshes its text.
        /// </summary>
        Document labelDocument;
        internal Document LabelDocument {
            get {
                if(labelDocument == null) {
                    labelDocument = new Document(this) { CharacterCasing = CharacterCasing.Normal };
                    labelDocument.SetText(Label, false, true);
                }
                return labelDocument;
            }
        }
        internal void OnLabelChanged() {
            LabelDocument.SetText(Label, false, true);
            Animator.ReleaseAnimationBitmaps();
        }
        /// <summary>
        /// Cached bitmaps are dropped on any properties change; the prompt document is refreshed
        /// only if it exists, since a new one reads the current prompt when created.
        /// </summary>
        protected internal void OnPropertiesChanged() {
            Animator.ReleaseAnimationBitmaps();
            if (nullValueDocument != null)
                nullValueDocument.SetText(Owner.GetNullValuePrompt(), false, true);
        }
        Document nullValueDocument;
        /// <summary>
        /// A separate document for the null value prompt, created on first use with the owner's
        /// current prompt text.
        /// </summary>
        internal Document NullValueDocument {
            get {
                if(nullValueDocument == null) {
                    nullValueDocument = new Document(this);
                    nullValueDocument.SetText(Owner.GetNullValuePrompt(), false, true);
                }
                return nullValueDocument;
            }
        }
        internal bool UseNullValuePrompt {
            get { 
                return Owner.IsShowNullValuePrompt();
            }
        }
        #endregion Document && Animation
        #region Focus/Scroll
        /// <summary>
        /// The caret is created and shown, animations and visual state switch to focused, and the
        /// IME candidate window is placed below the caret's line.
        /// </summary>
        public void OnGotFocus(EventArgs e) {
            Caret.CreateCaret();
            Caret.Show();
            Animator.OnControlGotFocus();
            SetFocusedState();
            var x = this.ViewInfo.ClientRect.X;
            var y = this.TextProvider.LineHeight * (Caret.State.LineIndex + 1) + this.ViewInfo.ScrollPosition.Y;
            this.ImeProcessor.SetCandidateFormPosition(x, y);
        }
        protected internal void SetFocusedState() {
            SwitchState(GetSelectedState());
        }
        ObjectState GetSelectedState() {
            if(Owner.Instance.InplaceType == InplaceType.Grid && Owner.UseSkinInplaceState) {
                return GetInplaceState();
            }
            return ObjectState.Selected;
        }
        /// <summary>
        /// Autocomplete is closed, the visual state is rebuilt for the unfocused editor, and the
        /// caret is destroyed; Redraw(false) invalidates and recalculates layout without painting
        /// synchronously.
        /// </summary>
        public void OnLostFocus(EventArgs e) {
            Animator.OnControlLostFocus();
            AutoCompleteProvider.OnControlLostFocus();
            SwitchState(GetActualState());
            Caret.Hide();
            Caret.Destroy();
            Redraw(false);
        }
        /// <summary>
        /// Arrow keys are marked as input keys so they reach OnKeyDown instead of moving focus
        /// between controls.
        /// </summary>
        public void OnPreviewKeyDown(PreviewKeyDownEventArgs e) {
            Keys key = e.KeyCode;
            if((key == Keys.Left || key == Keys.Up || key == Keys.Right || key == Keys.Down))
                e.IsInputKey = true;
        }
        #endregion

        #region Input

        /// <summary>
        /// Letters, digits, numbers, punctuation and separators count as input characters; control
        /// characters and symbols do not.
        /// </summary>
        public virtual bool IsInputChar(char ch) {
            if(Char.IsLetterOrDigit(ch) || Char.IsNumber(ch) || Char.IsPunctuation(ch) || Char.IsSeparator(ch))
                return true;
            return false;
        }
        #region Key navigate
        /// <summary>
        /// Dispatches navigation and editing keys to their handlers; keys not listed here do
        /// nothing in this method.
        /// </summary>
        protected virtual void ProcessKeyCode(KeyEventArgs e) {
            switch(e.KeyCode) {
                case Keys.Left:
                    ExecuteLeftKey(e); return;
                case Keys.Right:
                    ExecuteRightKey(e); return;
                case Keys.Up:
                    ExecuteUpKey(e); return;
                case Keys.Down:
                    ExecuteDownKey(e); break;
                case Keys.Home:
                    ExecuteHomeKey(e); break;
                case Keys.Delete:
                    ExecuteDeleteKey(e.Control); break;
                case Keys.End:
                    ExecuteEndKey(e); break;
                case Keys.Insert:
                    ExecuteInsertKey(e); break;
                case Keys.PageDown:
                    ExecutePageKey(false, e.Shift); break;
                case Keys.PageUp:
                    ExecutePageKey(true, e.Shift); break;
                case Keys.A:
                    ExecuteAKey(e); break;
                case Keys.Back:
                    ExecuteAltBackKey(e); break;
            }
        }
        /// <summary>
        /// Alt+Backspace undoes, but not in read-only mode.
        /// </summary>
        private void ExecuteAltBackKey(KeyEventArgs e) {
            if(e.Alt && !ReadOnly) {
                Undo();
            }
        }
        /// <summary>
        /// Ctrl+A selects all only without Alt and only with shortcuts enabled.
        /// </summary>
        private void ExecuteAKey(KeyEventArgs e) {
            if(e.Alt)
                return;
            if(!ShortcutsEnabled)
                return;
            if(e.Control)
                SelectAll();
        }

        /// <summary>
        /// Ctrl+Insert copies and Shift+Insert pastes; both tests run independently, so
        /// Ctrl+Shift+Insert copies and then pastes. The autocomplete list is refreshed after a
        /// paste.
        /// </summary>
        private void ExecuteInsertKey(KeyEventArgs e) {
            if(ReadOnly)
                return;
            if(!ShortcutsEnabled)
                return;
            if(e.Control)
                InputHandler.Copy();
            if(e.Shift) {
                Paste();
                AutoCompleteProvider.Update(true, (int)e.KeyCode);
            }
        }

        /// <summary>
        /// Shift extends the selection; Ctrl jumps to the document end instead of the line end.
        /// </summary>
        private void ExecuteEndKey(KeyEventArgs e) {
            Caret.State.UnderSelection = e.Shift;
            InputHandler.ProcessEndHomeButton(false, e.Control);
        }
        /// <summary>
        /// Also scrolls the view back to the horizontal start, so the beginning of the line is
        /// visible.
        /// </summary>
        private void ExecuteHomeKey(KeyEventArgs e) {
            Caret.State.UnderSelection = e.Shift;
            InputHandler.ProcessEndHomeButton(true, e.Control);
            ViewInfo.ScrollToStart();
        }

        /// <summary>
        /// Shift+Delete cuts and needs shortcuts enabled; Ctrl+Delete needs them too, while a plain
        /// Delete works even with shortcuts disabled.
        /// </summary>
        private void ExecuteDeleteKey(bool control) {
            if(ReadOnly)
                return;
            if(IsShiftKeyPressed()) {
                if(!ShortcutsEnabled)
                    return;
                Cut();
            } else {
                if(!ShortcutsEnabled && control)
                    return;
                ProcessDeleteKey(control);
            }
            // Refreshes the autocomplete list after any deletion path that got this far.
            AutoCompleteProvider.Update(false, (int)Keys.Delete);
        }

        /// <summary>
        /// Overridable; ManagedStrategy also calls it from DoClear to let the document do a plain
        /// delete itself.
        /// </summary>
        protected virtual void ProcessDeleteKey(bool control) {
            InputHandler.ProcessDeleteButton(control);
            Caret.State.ClearSelection();
        }

        /// <summary>
        /// Reads the live modifier state from the system rather than from any event args.
        /// </summary>
        private bool IsShiftKeyPressed() { return (Control.ModifierKeys & Keys.Shift) != 0; }

        /// <summary>
        /// Up and Down only move the caret in multiline editors, but the undo group is reset either
        /// way.
        /// </summary>
        private void ExecuteDownKey(KeyEventArgs e) {
            Caret.State.UnderSelection = e.Shift;
            if(Multiline)
                InputHandler.ProcessDownButton();
            UndoManager.Reset();
        }
        private void ExecuteUpKey(KeyEventArgs e) {
            Caret.State.UnderSelection = e.Shift;
            if(Multiline)
                InputHandler.ProcessUpButton();
            UndoManager.Reset();
        }

        /// <summary>
        /// Page keys do nothing in single-line editors.
        /// </summary>
        private void ExecutePageKey(bool isPageUp, bool underSelection) {
            if(!Multiline)
                return;
            Caret.State.UnderSelection = underSelection;
            InputHandler.ProcessPageButton(isPageUp);
        }

        /// <summary>
        /// Right uses the line where the selection ends, so a selection spanning several lines
        /// collapses at its far end.
        /// </summary>
        private void ExecuteRightKey(KeyEventArgs e) {
            int selStart, selLength;
            int line = Caret.State.GetSelectionEndLine();
            GetLineSelection(line, out selStart, out selLength);
            Caret.State.UnderSelection = e.Shift;
            InputHandler.ProcessRightButton(line, selStart, selLength, e.Control);
        }
        /// <summary>
        /// Left uses the line where the selection starts, so a selection spanning several lines
        /// collapses at its near end.
        /// </summary>
        private void ExecuteLeftKey(KeyEventArgs e) {
            int selStart, selLength;
            int line = Caret.State.GetSelectionStartLine();
            GetLineSelection(line, out selStart, out selLength);
            Caret.State.UnderSelection = e.Shift;
            InputHandler.ProcessLeftButton(line, selStart, selLength, e.Control);
        }

        /// <summary>
        /// Returns that line's selection range, or start -1 and length 0 for an out-of-range line,
        /// which makes ProcessLeftButton and ProcessRightButton move the caret instead of
        /// collapsing a selection.
        /// </summary>
        private void GetLineSelection(int index, out int start, out int length) {
            if(index >= 0 && index < Document.LinesCount) {
                DocumentLine line = Document.Lines[index];
                start = line.SelectionStart;
                length = line.SelectionLength;
                return;
            }
            start = -1;
            length = 0;
        }
        #endregion Key navigate

        /// <summary>
        /// Lays out a dirty document first, moves the caret into view and repaints synchronously.
        /// </summary>
        public void ScrollViewToCaret() {
            if(Document.IsDirty)
                CheckViewInfo();
            RefreshCaretPosition();
            Redraw(true);
        }
        /// <summary>
        /// Empty text puts the caret at the start; otherwise the view info is recalculated and the
        /// caret placed by character, which also scrolls it into view.
        /// </summary>
        private void RefreshCaretPosition() {
            if(!Document.HasText) {
                Caret.SetToStart();
                return;
            }
            ViewInfo.CalcViewInfo();
            InputHandler.SetCPbyChar();
        }
        /// <summary>
        /// A counter, so nested locks work; ProcessPageNavigateCore holds it while changing the
        /// scroll bar value so the caret is not moved mid-scroll.
        /// </summary>
        private bool IsCaretUpdateLocked { get { return caretUpdateLockState != 0; } }
        internal void LockUpdateCaret() { caretUpdateLockState++; }
        internal void UnlockUpdateCaret() { caretUpdateLockState--; }
        int caretUpdateLockState;
        /// <summary>
        /// After modifier keys or with no key recorded, the caret is only repositioned on screen;
        /// after any other key it is refreshed and scrolled into view.
        /// </summary>
        public void UpdateCaretPosition() {
            if(IsCaretUpdateLocked) return;
            switch(inputKey) {
                case Keys.ShiftKey:
                case Keys.ControlKey:
                case Keys.Menu:
                case Keys.F24:
                    InputHandler.UpdateCaretPosition();
                    break;
                default:
                    RefreshCaretPosition();
                    break;
            }
        }
        protected internal bool RecalcLines(GraphicsCache cache) {
            return InputHandler.RecalcLines(cache);
        }
        #endregion Input

        /// <summary>
        /// Applied to typed characters in OnKeyPress and used by SimpleStrategy.SetEditText to
        /// ignore case-only differences.
        /// </summary>
        internal CharacterCasing CharacterCasing {
            get { return characterCasing; }
            set {
                if(value == characterCasing) return;
                characterCasing = value;
            }
        }
        System.Windows.Forms.CharacterCasing characterCasing;
        #region Key handling
        /// <summary>
        /// With Shift, Alt and Control removed, arrow keys report true so the container does not
        /// use them for focus navigation.
        /// </summary>
        public bool ProcessDialogKey(Keys keyData) {
            keyData &= ~(Keys.Shift | Keys.Alt | Keys.Control);
            switch(keyData) {
                case Keys.Left:
                case Keys.Right:
                case Keys.Up:
                case Keys.Down:
                    return true;
            }
            return false;
        }
        /// <summary>
        /// Plain Delete returns true before the remove-word and shortcut checks, so none of them
        /// can claim it.
        /// </summary>
        public bool ProcessCmdKey(ref Message msg, Keys keyData) {
            if(keyData == Keys.Delete) {
                return true;
            }
            // The remove-word shortcut reaches the owner only when shortcuts are on, the editor is
            // editable and available; it is consumed only if the owner performs it.
            if(ShortcutsEnabled && !ReadOnly && Available && RemoveWordHelper.IsShortcut(keyData)) {
                if(Owner.ProcessRemoveWord())
                    return true;
            }
            // With shortcuts disabled each listed key value is swallowed, with or without Shift
            // added, so its default text box action never runs.
            if(!ShortcutsEnabled) {
                for(int i = 0; i < shortcutsToDisable.Length; i++) {
                    int ct = shortcutsToDisable[i];
                    if((int)keyData == ct || (int)keyData == (ct | (int)Keys.Shift)) {
                        return true;
                    }
                }
                // In read-only mode with shortcuts disabled, Ctrl+E, Ctrl+J, Ctrl+L and Ctrl+R are
                // swallowed as well.
                if(ReadOnly) {
                    switch(keyData) {
                        case Keys.Control | Keys.E:
                        case Keys.Control | Keys.J:
                        case Keys.Control | Keys.L:
                        case Keys.Control | Keys.R:
                            return true;
                    }
                }
            }
            return false;
        }
        /// <summary>
        /// Nesting counter for programmatic value assignment; while it is non-zero, every change
        /// notification path returns early.
        /// </summary>
        int _assignValueCount = 0;
        protected virtual void AssignValueLock() {
            _assignValueCount++;
        }
        protected virtual void AssignValueUnLock() {
            _assignValueCount--;
        }
        protected bool IsAssignValueLock {
            get { return _assignValueCount != 0; }
        }

        /// <summary>
        /// SimpleStrategy sets the selection length to 0; ManagedStrategy collapses the manager's
        /// cursor to the selection start.
        /// </summary>
        public void DeselectAll() {
            CurrentMaskStrategy.DeselectAll();
        }
        #endregion Key handling

        #region Edit operations

        public void ScrollToCaret() {
            CurrentMaskStrategy.ScrollToCaret();
        }
        /// <summary>
        /// With forceUpdate the control paints synchronously; otherwise it only invalidates and
        /// then recalculates layout.
        /// </summary>
        internal void Redraw(bool forceUpdate = true) {
            owner.Instance.Invalidate();
            if(forceUpdate) owner.Instance.Update();
            else CheckViewInfo();
        }
        /// <summary>
        /// The client area and both scroll bars are invalidated, so scroll thumbs follow text
        /// changes.
        /// </summary>
        internal void Invalidate() {
            owner.Instance.Invalidate(ViewInfo.ClientRect);
            ViewInfo.ScrollInfo.VScroll.Invalidate();
            ViewInfo.ScrollInfo.HScroll.Invalidate();
        }

        /// <summary>
        /// The strategy gets the first try. ManagedStrategy always returns true, so the
        /// controller's own undo manager runs only under SimpleStrategy.
        /// </summary>
        public void Undo() {
            Caret.State.ClearSelection();
            if(!CurrentMaskStrategy.DoUndo())
                UndoManager.Undo();
            ResetMousePosition();
            Redraw(true);
        }
        /// <summary>
        /// Inserts at the caret through the input handler, without consulting the mask strategy or
        /// the clipboard permission check.
        /// </summary>
        public void Paste(string text) {
            InputHandler.Paste(text);
        }
        /// <summary>
        /// Reads the clipboard through the input handler directly; ClipboardPaste goes through the
        /// mask strategy instead.
        /// </summary>
        public virtual void Paste() {
            InputHandler.ClipboardPaste();
        }
        public void SelectAll() {
            // The owner can block select-all, for example while it restores its own selection.
            if(owner != null && owner.SuppressSelectAll) return;
            CurrentMaskStrategy.SelectAll();
            Redraw(false);
        }
        public virtual void ClipboardPaste() {
            CurrentMaskStrategy.DoClipboardPaste();
        }
        /// <summary>
        /// SimpleStrategy returns false, so the input handler copies and removes the selection.
        /// ManagedStrategy deletes through the manager and returns true, and the selected
        /// characters are then also removed from the document.
        /// </summary>
        public virtual void Cut() {
            if(!CurrentMaskStrategy.DoClipboardCut()) {
                InputHandler.Cut();
            } else {
                InputHandler.RemoveSelectedChars();
            }
        }

        /// <summary>
        /// Selects a range of text in the editable control.
        /// </summary>
        /// <param name="start">The position of the first character in the current text selection within the text box.</param>
        /// <param name="length">The number of characters to select. </param>
        public void Select(int start, int length, bool maskSelection = false) {
            // Resets inputKey, so a later UpdateCaretPosition only repositions the caret instead
            // of scrolling to it.
            inputKey = Keys.F24;
            Caret.State.Select(start, length, maskSelection);
            Invalidate();
        }
        /// <summary>
        /// Selects within one line, from charIndex to charIndex + length. Lengths of zero or less
        /// are ignored.
        /// </summary>
        internal void Select(int lineIndex, int charIndex, int length) {
            if(length <= 0)
                return;
            inputKey = Keys.F24;
            Caret.State.Select(lineIndex, lineIndex, charIndex, charIndex + length, false);
            Invalidate();
        }

        #endregion Edit operations
        #region Utility
        /// <summary>
        /// True once the caret object exists, even if it is hidden or its system caret was
        /// destroyed on focus loss.
        /// </summary>
        public bool CaretCreated {
            get { return caret != null; }
        }
        protected internal bool IsCaretCreatedAndVisible {
            get { return caret != null ? caret.Created && caret.Visible : false; }
        }
        /// <summary>
        /// With a label the height grows to at least PreferredContentHeight; a 14-pixel request
        /// with a preferred height of 31 returns 31.
        /// </summary>
        protected internal int CalcContentHeight(int height) {
            if(!HasLabel) return height;
            return Math.Max(height, PreferredContentHeight);
        }
        public UserLookAndFeel LookAndFeel { get { return owner.Instance.LookAndFeel; } }
        /// <summary>
        /// Drops cached bitmaps if the animator still exists, then syncs the embedded look and feel
        /// and scroll bars with the new skin.
        /// </summary>
        public virtual void OnLookAndFeelChanged() {
            if(animator != null)
                animator.ReleaseAnimationBitmaps();
            ElementsLookAndFeel.Update(LookAndFeel.ActiveLookAndFeel);
            ViewInfo.NotifyScrollBars(ScrollNotifyAction.LookAndFeel);
        }
        #endregion

        #region Key handling
        /// <summary>
        /// Created on first use; Dispose releases it.
        /// </summary>
        internal TextEditAutoCompleteProvider AutoCompleteProvider {
            get {
                if (autoCompleteProvider == null) {
                    autoCompleteProvider = new TextEditAutoCompleteProvider(this);
                }
                return autoCompleteProvider;
            }
        }
        /// <summary>
        /// Decides whether the label stays in its held position. The value is formatted first; null
        /// text or a null value prompt keeps the label, a null value releases it, otherwise
        /// non-empty display text keeps it.
        /// </summary>
        public bool HoldLabel {
            get {
                object formattedValue = Owner.DoFormatEditValue(Owner.Instance.EditValue);
                if(Owner.AllowShowNullText(formattedValue))
                    return true;
                if(Owner.IsShowNullValuePrompt())
                    return true;
                if(Owner.IsNullValue(formattedValue))
                    return false;
                return !String.IsNullOrEmpty(Owner.GetValidDisplayText(formattedValue));
            }
        }
        /// <summary>
        /// Input is ignored in the designer, during mouse selection, or when the autocomplete popup
        /// consumes the key.
        /// </summary>
        public virtual void OnKeyDown(KeyEventArgs e) {
            if(Owner.Instance.IsDesignMode || InMouseSelection || AutoCompleteProvider.OnKeyDown(e)) return;
            // The strategy sees the key first; ManagedStrategy marks it handled when the mask
            // manager refuses a move or edit, which skips the controller's own processing.
            CurrentMaskStrategy.DoKeyDown(e);
            if(!e.Handled) {
                inputKey = e.KeyCode;
                ProcessKeyCode(e);
                Animator.ProcessKeyDown();
            }
            // The text direction check and the repaint run whether or not the key was handled.
            InputHandler.CheckTextDirection(e.KeyData, false);
            Invalidate();
        }

        public virtual void OnKeyUp(KeyEventArgs e) {
            if(Owner.Instance.IsDesignMode || InMouseSelection || AutoCompleteProvider.OnKeyUp(e)) return;
            // Key-up clears the recorded key back to F24 and lets CheckTextDirection finish a
            // keyboard direction switch.
            inputKey = System.Windows.Forms.Keys.F24;
            InputHandler.CheckTextDirection(e.KeyData, true);
        }


        /// <summary>
        /// Typed characters: the strategy gets the first chance, then ProcessKey handles control
        /// characters, and only printable input reaches the document.
        /// </summary>
        public void OnKeyPress(KeyPressEventArgs e) {
            if(Owner.Instance.IsDesignMode || InMouseSelection || AutoCompleteProvider.OnKeyPress(e) || e.Handled) return;
            CurrentMaskStrategy.DoKeyPress(e);
            if(!e.Handled) {
                if(ProcessKey(e)) return;
                if(ReadOnly) return;
                char ch = e.KeyChar;
                // Characters in the excluded control-code list are dropped before insertion.
                if(Chars.Excluded.Contains(ch)) return;
                // Upper and Lower casing convert the character before it is inserted.
                switch(CharacterCasing) {
                    case CharacterCasing.Upper: ch = char.ToUpper(ch); break;
                    case CharacterCasing.Lower: ch = char.ToLower(ch); break;
                    default:
                        break;
                }
                // Inserts, replacing any selection, and then refreshes the autocomplete list with
                // the original key character.
                InputHandler.ProcessChar(ch);
                AutoCompleteProvider.Update(true, e.KeyChar);
            }
            Invalidate();
        }
        /// <summary>
        /// Returns true when the character has been consumed and must not be inserted. Ctrl+V,
        /// Ctrl+X and Ctrl+Z are consumed silently when shortcuts are disabled; in read-only mode
        /// Ctrl+V and Ctrl+Z return false, and OnKeyPress then stops at its read-only check.
        /// </summary>
        private bool ProcessKey(KeyPressEventArgs e) {
            switch(e.KeyChar) {
                case '\u0016': // Ctrl+V
                    if(!ShortcutsEnabled)
                        return true;
                    if(ReadOnly) return false;
                    Paste();
                    AutoCompleteProvider.ClosePopupForm();
                    return true;
                case '\u0018': // Ctrl+X
                    if(!ShortcutsEnabled)
                        return true;
                    // Ctrl+X in read-only mode copies instead of cutting.
                    if(ReadOnly)
                        InputHandler.Copy();
                    else {
                        Cut();
                        AutoCompleteProvider.Update(false, e.KeyChar);
                    }
                    return true;
                case '\u001A': // Ctrl+Z
                    if(!ShortcutsEnabled)
                        return true;
                    if(ReadOnly) return false;
                    Undo();
                    return true;
                // Backspace removes the selection or the previous character and refreshes
                // autocomplete.
                case '\b':
                    if(ReadOnly) return false;
                    InputHandler.ProcessBackButton();
                    Caret.State.ClearSelection();
                    AutoCompleteProvider.Update(false, e.KeyChar);
                    return true;
                // Tab, Enter and line feed return false so ProcessChar can insert them, depending
                // on AcceptsTab, AcceptsReturn and Multiline.
                case '\t':
                case '\n':
                case '\r':
                    return false;
                default:
                    return ProcessControlKey(e);
            }
        }
        /// <summary>
        /// Ctrl+C copies even in read-only mode. Any other control character is consumed, with a
        /// beep only when shortcuts are disabled.
        /// </summary>
        protected virtual bool ProcessControlKey(KeyPressEventArgs e) {
            if(e.KeyChar == '\u0003') { // Ctrl+C
                if(!ShortcutsEnabled)
                    return true;
                InputHandler.Copy();
                return true;
            }
            if(Char.IsControl(e.KeyChar)) {
                if (!ShortcutsEnabled) {
                    SystemSounds.Beep.Play();
                }
                return true;
            }
            return false;
        }
        #endregion Key handling

        #region Spin
        /// <summary>
        /// SimpleStrategy never spins; ManagedStrategy always reports the spin as handled.
        /// </summary>
        public bool DoSpin(bool isUp) {
            return CurrentMaskStrategy.DoSpin(isUp);
        }
        #endregion Spin

        #region Set
        /// <summary>
        /// These members forward to the current strategy; the autocomplete ones go to the
        /// autocomplete provider.
        /// </summary>
        public void ProcessF2() { CurrentMaskStrategy.ProcessF2(); }
        public void FlushPendingEditActions() { CurrentMaskStrategy.FlushPendingEditActions(); }
        public void ResetSelection() { CurrentMaskStrategy.ResetSelection(); }
        public bool IsNeededCursorKey(Keys keyData) { return CurrentMaskStrategy.IsNeededCursorKey(keyData); }
        protected internal bool IsNeededExtraKey(Keys keyData) { return AutoCompleteProvider.IsNeededKey(keyData); }
        internal virtual void OnCharIndexChanged(int previousIndex, int currentIndex) { AutoCompleteProvider.OnCaretMoved(currentIndex); }
        #endregion

        /// <summary>
        /// Always reports success; under ManagedStrategy the strategy's RemoveWord does nothing.
        /// </summary>
        public bool RemoveWord() {
            CurrentMaskStrategy.RemoveWord();
            return true;
        }

        /// <summary>
        /// If the strategy does not handle the delete, the selected characters are removed from the
        /// document.
        /// </summary>
        internal virtual void ProcessDelete() {
            if(!CurrentMaskStrategy.DoDelete()) {
                InputHandler.RemoveSelectedChars();
            }
        }

        #region Expose
        #region converting
        /// <summary>
        /// Text, match state and selection as the strategy sees them: the manager's display text
        /// under ManagedStrategy, the document text under SimpleStrategy.
        /// </summary>
        public bool IsMatch { get { return CurrentMaskStrategy.GetIsMatch(); } }
        public string StrategyText { get { return CurrentMaskStrategy.GetText(); } }
        /// <summary>
        /// Packs the strategy's current text and selection with the given length limit into a
        /// KeyPressHelper.
        /// </summary>
        public KeyPressHelper GetKeyPressHelper(int propertiesMaxLength) {
            return new KeyPressHelper(CurrentMaskStrategy.GetText(), CurrentMaskStrategy.GetSelectionStart(), CurrentMaskStrategy.GetSelectionLength(), propertiesMaxLength);
        }
        public void StrategySelect(int start, int length) {
            CurrentMaskStrategy.Select(start, length);
        }
        #endregion
        /// <summary>
        /// Changes under the assign lock are not reported, so programmatic assignments raise no
        /// changing events.
        /// </summary>
        void OnEditTextChanging(ChangingEventArgs e) {
            if(IsAssignValueLock)
                return;
            Owner.OnControllerValueChanging(e);
        }
        /// <summary>
        /// The value is passed as a callback, so the owner can decide whether and when to compute
        /// it.
        /// </summary>
        void OnEditTextChanged() {
            if(IsAssignValueLock)
                return;
            Owner.OnControllerValueChanged(GetEditControllerValue);
        }
        /// <summary>
        /// Called when the document text changes. SimpleStrategy raises changing and changed events
        /// from it; ManagedStrategy ignores it because the manager raises its own.
        /// </summary>
        public virtual void OnDocumentTextChanged() {
            CurrentMaskStrategy.DoAfterTextChanged(EventArgs.Empty);
        }
        #endregion Expose

        public bool SelectAllOnEnter { get; set; }
        #region scaling
        /// <summary>
        /// Nothing happens when the new DPI equals the stored one. Otherwise the font is rescaled,
        /// and each stored text offset is reset to -1 only when its scroll bar is at position 0, so
        /// scrolled views keep their offsets.
        /// </summary>
        public void DoDpiChange(int deviceDpiOld, int deviceDpiNew) {
            if(deviceDpiNew == DeviceDpi)
                return;
            AppearanceObject appearance = owner.Instance.ViewInfo.PaintAppearance;
            UpdateFont(appearance.GetFont(), deviceDpiNew);
            if(ViewInfo.ScrollInfo.HScrollPos == 0) ViewInfo.TextXPos = -1;
            if(ViewInfo.ScrollInfo.VScrollPos == 0) ViewInfo.TextYPos = -1;
        }
        int DeviceDpi { get; set; }
        /// <summary>
        /// Stores the DPI, then assigns the font scaled for it, which resizes the caret and resets
        /// layout through the Font setter.
        /// </summary>
        void UpdateFont(Font font, int deviceDpiNew) {
            DeviceDpi = deviceDpiNew;
            Font = XPaint.TryScaleFont(font, deviceDpiNew);
        }
        #endregion scaling
        /// <summary>
        /// A wheel event not already routed as a smart wheel may be forwarded to another control
        /// first, which ends processing here.
        /// </summary>
        public virtual void ProcessMouseWheel(MouseEventArgs e, bool isSmartMouseWheel) {
            if(!isSmartMouseWheel && XtraForm.ProcessSmartMouseWheel(Owner.Instance, e))
                return;
            DXMouseEventArgs ee = DXMouseEventArgs.GetMouseArgs(e);
            // With the wheel allowed, the owner's spin request comes first; only if nobody takes
            // it does the strategy spin.
            if(!ee.Handled && Owner.AllowMouseWheel) {
                if(!Owner.FireSpinRequest(ee, ee.Delta > 0))
                    ee.Handled = DoSpin(ee.Delta > 0);
            }
            // An unhandled wheel may be suppressed by the editor and mirrored to an open popup,
            // then scrolls the text through ProcessMouseWheelCore.
            if(!ee.Handled) {
                var editor = Owner.Instance;
                ee.Handled = editor.SuppressMouseWheel(e);
                if(editor.ShouldProcessMouseWheelInPopup)
                    editor.ProcessPopupMouseWheel(e);
            }
            ProcessMouseWheelCore(ee);
        }
        /// <summary>
        /// The scroll info receives the wheel only if it exists and nothing handled the event
        /// before.
        /// </summary>
        private void ProcessMouseWheelCore(DXMouseEventArgs me) {
            TextEditScrollInfo ti = ViewInfo.ScrollInfo;
            if(ti != null && !me.Handled)
                me.Handled = ti.Owner_MouseWheel(me);
        }

        #region MaskBox
        /// <summary>
        /// With a text override and a null value prompt the caret goes to index 0; otherwise a
        /// focused editor selects all in reversed direction.
        /// </summary>
        void UpdateSelectAllWhenFocused() {
            if(ignoreMask && Owner.IsShowNullValuePrompt()) {
                Caret.State.CharIndex = 0;
                return;
            }
            if(owner.Instance.Focused)
                InputHandler.SelectAll(true);
        }

        /// <summary>
        /// Moves the selection start to position one caret step at a time. When position &lt;
        /// CaretSelectionStart - position, for example start 10 and position 3, it first selects
        /// from 10 back by 7 characters.
        /// </summary>
        private void SetCaretAtSelectionStartTo(int position) {
            Caret.State.ForceUpdateSelectionStart();
            if(position < CaretSelectionStart - position) {
                Select(CaretSelectionStart, position - CaretSelectionStart);
            }

            // The direction is fixed before the loop; the loop stops on reaching or passing the
            // target, or when a step leaves the start unchanged at either end of the text.
            bool left = position < CaretSelectionStart;
            int prevSS;
            while(true) {
                prevSS = CaretSelectionStart;
                if(left) {
                    if(prevSS <= position) break;
                } else {
                    if(prevSS >= position) break;
                }
                if(left) InputHandler.MoveCaretToTheLeft(false);
                else InputHandler.MoveCaretToTheRight(false);
                if(prevSS == CaretSelectionStart) break;
            }
        }
        #endregion MaskBox
        #region ControllerOwner methods
        /// <summary>
        /// The ITextEditPropertiesProvider members pass layout settings from this controller, its
        /// view info and the owner to the text provider.
        /// </summary>
        bool ITextEditPropertiesProvider.Multiline { get { return Multiline; } }
        bool ITextEditPropertiesProvider.WordWrap { get { return WordWrap; } }
        bool ITextEditPropertiesProvider.IsRightToLeft { get { return IsRightToLeft; } }
        HorzAlignment ITextEditPropertiesProvider.HAlignment { get { return HAlignment; } }
        Rectangle ITextEditPropertiesProvider.TextAreaBounds { get { return ViewInfo.TextAreaBounds; } }
        Rectangle ITextEditPropertiesProvider.TextBounds { get { return ViewInfo.TextBounds; } }
        Point ITextEditPropertiesProvider.ScrollPosition { get { return ViewInfo.ScrollPosition; } }

        bool ITextEditPropertiesProvider.HasCustomDrawTextSubscribers { 
            get { 
                return Owner.HasCustomHighlightTextSubscribers; 
            } 
        }
        void ITextEditPropertiesProvider.RaiseCustomHighlightText(TextEditCustomHighlightTextEventArgs e) {
            Owner.RaiseCustomHighlightText(e);
        }
        void ITextEditPropertiesProvider.RaiseCustomTextLineHeight(TextEditCustomTextLineHeightEventArgs e) {
            Owner.RaiseCustomTextLineHeight(e);
        }
        Font ITextEditPropertiesProvider.Font { get { return Owner.Instance.Font; } }
        ScaleHelper ITextEditPropertiesProvider.ScaleDPI { get { return Owner.Instance.ScaleDPI; } }
        DevExpress.Utils.DirectXPaint.DirectXPaint ITextEditPropertiesProvider.DirectXPaint {
            get { return DirectXProvider.DirectXPaint; }
        }
        DevExpress.LookAndFeel.UserLookAndFeel ITextEditPropertiesProvider.LookAndFeel {
            get { return Owner.Instance.LookAndFeel.ActiveLookAndFeel; }
        }
        int ITextEditPropertiesProvider.GetDocumentMaxWidth(GraphicsCache cache, int lineMaxWidth) {
            return GetDocumentMaxWidth(cache, lineMaxWidth);
        }
        /// <summary>
        /// Overridable width hook; here the measured line width is returned unchanged.
        /// </summary>
        protected virtual internal int GetDocumentMaxWidth(GraphicsCache cache, int lineMaxWidth) {
            return lineMaxWidth;
        }
        /// <summary>
        /// Fixed answers for the text provider: tab space count -1 and no monospace font.
        /// </summary>
        int ITextEditPropertiesProvider.TabSpaceCount { get { return -1; } }
        bool ITextEditPropertiesProvider.IsMonospaceFont { get { return false; } }
        
        public bool UseBackgroundSkinElement { get { return Owner.UseBackgroundSkinElement; } }
        /// <summary>
        /// A grid editor using skin inplace states draws the background element only in its inplace
        /// or inactive inplace state; otherwise the owner decides.
        /// </summary>
        public bool DrawBackgroundSkinElement {
            get {
                if(Owner.Instance.InplaceType == InplaceType.Grid && Owner.UseSkinInplaceState) {
                    ObjectState state = ElementsLookAndFeel.State;
                    return state == TextEditObjectState.Inplace || state == TextEditObjectState.InplaceInactive;
                }
                return Owner.DrawBackgroundSkinElement;
            }
        }        
        int ITextEditPropertiesProvider.CalculateLineHeight(GraphicsCache cache) {
            return CalculateLineHeight(cache);
        }
        /// <summary>
        /// Line start offsets come from the document's normalized offset.
        /// </summary>
        int ITextEditPropertiesProvider.GetLineStartIndex(int lineIndex) {
            return Document.GetNormalizedOffset(lineIndex);
        }
        /// <summary>
        /// Overridable; -1 is returned here.
        /// </summary>
        protected virtual internal int CalculateLineHeight(GraphicsCache cache) {
            return -1;
        }
        #endregion ControllerOwner methods
        #region Properties
        /// <summary>
        /// Size of the laid-out text, after laying out a dirty document. Without lines it is zero
        /// wide and one line tall; otherwise the widest line by the bottom of the last line, so a
        /// last line at top 32 with height 16 gives 48.
        /// </summary>
        protected internal virtual Size CalcTextSize() {
            Document document = Document;
            if(document.IsDirty)
                CheckViewInfo();
            List<DocumentLine> lines = document.Lines;
            if(lines.Count == 0) return new Size(0, TextProvider.LineHeight);
            DocumentLine lastLine = lines[lines.Count - 1];
            return new Size(document.MaxLineWidth, lastLine.Top + lastLine.Size.Height);
        }
        #endregion Properties

        #region ITextEditNavigator

        /// <summary>
        /// These ITextEditNavigator members delegate to the input handler, which lays out a dirty
        /// document before answering.
        /// </summary>
        int ITextEditNavigator.GetCharIndexFromPosition(Point pos) {
            return InputHandler.GetCharIndexByPosition(pos);
        }

        int ITextEditNavigator.GetLineFromCharIndex(int charIndex) {
            int length;
            return InputHandler.GetLineFromCharIndex(charIndex, out length);
        }

        Point ITextEditNavigator.GetPositionFromCharIndex(int charIndex) {
            return InputHandler.GetPositionFromCharIndex(charIndex);
        }

        int ITextEditNavigator.GetFirstCharIndexFromLine(int lineIndex) {
            return InputHandler.GetFirstCharIndexFromLine(lineIndex);
        }

        /// <summary>
        /// Returns the length of the line holding the flat index, or -1 when the index is past the
        /// end.
        /// </summary>
        int ITextEditNavigator.GetLineLength(int charIndex) {
            int length;
            InputHandler.GetLineFromCharIndex(charIndex, out length);
            return length;
        }

        Point ITextEditNavigator.GetScrollPosition() {
            return ViewInfo.ScrollPosition;
        }

        Rectangle ITextEditNavigator.GetTextAreaBounds() {
            return ViewInfo.TextAreaBounds;
        }

        /// <summary>
        /// Flat index of the first character on the caret's line.
        /// </summary>
        int ITextEditNavigator.GetFirstCharIndexOfCurrentLine() {
            return InputHandler.GetFirstCharIndexFromLine(Caret.State.LineIndex);
        }
        void ITextEditNavigator.AppendText(string text) {
            InputHandler.Append(text);
        }
        char ITextEditNavigator.GetCharFromPosition(Point pt) {
            return InputHandler.GetCharFromPosition(pt);
        }
        #endregion ITextEditNavigator

        #region BlockNavigation
        /// <summary>
        /// Finds the block under a point on the main document and reports its line, character index
        /// and trailing side.
        /// </summary>
        public Block CalcBlockHitTest(Point pos, out int lineIndex, out int index, out bool trailing) {
            return
                InputHandler.CalcBlockHitTest(Document, pos, out lineIndex, out index, out trailing);
        }
        #endregion BlockNavigation

        #region Switch states
        /// <summary>
        /// Switches the visual state unless it is disabled or read-only; when the owner does not
        /// use a read-only look, the inactive state blocks the switch too.
        /// </summary>
        private void SwitchState(ObjectState toState) {
            ObjectState notIfState = ObjectState.Disabled | TextEditObjectState.ReadOnly;
            if(!owner.UseReadOnlyAppearance) notIfState |= TextEditObjectState.Inactive;
            SwitchStateIfNot(notIfState, toState);
        }
        /// <summary>
        /// The new state is applied only when none of the given bits are set in the current state.
        /// </summary>
        private void SwitchStateIfNot(ObjectState ifNot, ObjectState state) {
            if((ElementsLookAndFeel.State & ifNot) == 0) {
                ElementsLookAndFeel.SetState(state);
            }
        }
        /// <summary>
        /// Grid editors using skin inplace states ignore the requested state and take their inplace
        /// state instead.
        /// </summary>
        private void SetState(ObjectState state) {
            var baseEdit = Owner.Instance;
            if(baseEdit.InplaceType == InplaceType.Grid && Owner.UseSkinInplaceState) {
                ElementsLookAndFeel.SetState(GetInplaceState());
                return;
            }
            ElementsLookAndFeel.SetState(state);

        }
        /// <summary>
        /// Depends on whether the hosting grid has focus.
        /// </summary>
        private ObjectState GetInplaceState() {
            if(!Owner.IsGridFocused) return TextEditObjectState.InplaceInactive;
            return TextEditObjectState.Inplace;
        }
        /// <summary>
        /// State to show after focus loss: the grid's inplace state, 0 when unfocused, or Selected.
        /// </summary>
        private ObjectState GetActualState() {
            var baseEdit = Owner.Instance;
            if(baseEdit.InplaceType == InplaceType.Grid && Owner.UseSkinInplaceState) {
                return GetInplaceState();
            }
            if(!owner.Instance.Focused) return 0;
            return ObjectState.Selected;
        }
        /// <summary>
        /// Like SwitchState, with one more blocking state added by the caller.
        /// </summary>
        private void SwitchStateIfNotUseDefault(ObjectState ifNot, ObjectState toState) {
            ObjectState notIfState = ObjectState.Disabled | TextEditObjectState.ReadOnly | ifNot;
            if(!Owner.UseReadOnlyAppearance) notIfState |= TextEditObjectState.Inactive;
            SwitchStateIfNot(notIfState, toState);
        }
        /// <summary>
        /// Enabling only removes the Disabled bit. Disabling keeps the ReadOnly bit together with
        /// Disabled, and otherwise replaces the state with Disabled alone.
        /// </summary>
        public void OnEnabledChanged() {
            bool enabled = owner.Instance.Enabled;
            ObjectState state = ElementsLookAndFeel.State;
            if(enabled) {
                if((ElementsLookAndFeel.State & ObjectState.Disabled) != 0) {
                    ElementsLookAndFeel.SetState(state & ~ObjectState.Disabled);
                }
            } else {
                if((ElementsLookAndFeel.State & TextEditObjectState.ReadOnly) != 0) {
                    ElementsLookAndFeel.SetState(state | ObjectState.Disabled);
                } else {
                    ElementsLookAndFeel.SetState(ObjectState.Disabled);
                }
            }
        }
        public bool GetIsSelectAllMode() {
            return CurrentMaskStrategy.GetIsSelectAllMode();
        }
        #endregion Switch states
        #region ShowPassword
        public bool ShowPassword { get { return showPasswordCore; } }
        bool showPasswordCore;
        /// <summary>
        /// Works only for single-line editors; the layout is reset and repainted at once because
        /// every glyph changes.
        /// </summary>
        public void TogglePasswordVisibility() {
            if(Multiline) return;
            showPasswordCore = !showPasswordCore;
            Reset();
            Redraw(true);
        }
        #endregion ShowPassword
        public void SetDrawingState(ObjectState state) {
            SetState(state);
        }

        /// <summary>
        /// A null mask box is ignored; otherwise its selection is applied through the strategy,
        /// start first and then length.
        /// </summary>
        public void CopySelection(TextBoxMaskBox maskBox) {
            if (maskBox == null) return;
            SelectionStart = maskBox.MaskBoxSelectionStart;
            SelectionLength = maskBox.MaskBoxSelectionLength;
        }

        /// <summary>
        /// Connects the generic holder to this controller: the repository item, the manager factory
        /// and all three manager events are routed back to controller members.
        /// </summary>
        private sealed class TextEditControllerMaskManagerHolder : MaskManagerHolder {
            private readonly TextEditController controller;
            public TextEditControllerMaskManagerHolder(TextEditController controller) {
                this.controller = controller;
            }
            protected sealed override RepositoryItemTextEdit GetRepositoryItem() {
                return controller.Owner.Properties as RepositoryItemTextEdit;
            }
            protected sealed override MaskManager CreateMaskManager(MaskProperties mask) {
                return controller.Owner.CreateMaskManager(mask);
            }
            protected sealed override void OnLocalEditAction(object sender, CancelEventArgs e) {
                controller.OnLocalEditAction(sender, e);
            }
            protected sealed override void OnManagerEditTextChanging(object sender, MaskChangingEventArgs e) {
                controller.OnManagerEditTextChanging(sender, e);
            }
            protected sealed override void OnManagerEditTextChanged(object sender, EventArgs e) {
                controller.OnManagerEditTextChanged(sender, e);
            }
        }

        #region TextEditElementsLookAndFeel
        TextEditEmbeddedLookAndFeel elementsLookAndFeel;
        internal TextEditEmbeddedLookAndFeel ElementsLookAndFeel { get { return elementsLookAndFeel; } }
        protected virtual TextEditEmbeddedLookAndFeel CreateElementsLookAndFeel() {
            return new TextEditEmbeddedLookAndFeel(this);
        }
        #endregion TextEditElementsLookAndFeel

        /// <summary>
        /// Common contract of the two editing paths, so the controller never needs to know whether
        /// a mask manager is active.
        /// </summary>
        private abstract class MaskStrategy {
            protected BaseEdit Edit;
            protected readonly TextEditController Controller;
            protected MaskStrategy(TextEditController controller) {
                this.Controller = controller;
                this.Edit = controller.Owner.Instance;
            }
            public abstract void SelectAll();
            public abstract void DeselectAll();
            public abstract void Select(int start, int length);
            public abstract void ScrollToCaret();
            public abstract int GetSelectionStart();
            public abstract void SetSelectionStart(int value);
            public abstract int GetSelectionLength();
            public abstract void SetSelectionLength(int value);
            public abstract bool GetIsEditValueDifferFromEditText();
            public abstract bool GetIsSelectAllMode();

            public abstract string GetText();
            public abstract string GetSelectedText();
            public abstract void SetSelectedText(string value);          
            public abstract void ProcessF2();
            public abstract void FlushPendingEditActions();
            public abstract bool GetCanUndo();
            public abstract void RemoveWord();
            public abstract void ResetSelection();

            public abstract string GetVisibleText();
            public abstract string GetEditText();
            public abstract void SetEditText(string value);
            public abstract object GetEditValue();
            public abstract void SetEditValue(object value);
            public abstract void DoWndProc(ref Message m);

            public abstract void DoKeyDown(KeyEventArgs e);
            public abstract void DoKeyPress(KeyPressEventArgs e);
            public abstract bool DoSpin(bool isUp);
            public abstract bool GetIsMatch();
            public abstract void DoAfterTextChanged(EventArgs e);
            public abstract bool IsNeededCursorKey(Keys keyData);

            public abstract void DoClipboardPaste();
            public abstract bool DoUndo();
            public abstract bool DoDelete();
            public abstract bool DoClipboardCut();

            #region SimpleStrategy
            /// <summary>
            /// Editing without a mask manager: text and selection live in the document and caret
            /// state, and change events are raised after each document change by comparing with
            /// cachedOldText.
            /// </summary>
            public class SimpleStrategy : MaskStrategy {
                /// <summary>
                /// The last text already reported or assigned; DoAfterTextChanged compares against
                /// it to find real changes.
                /// </summary>
                private string cachedOldText;
                public SimpleStrategy(TextEditController controller) : base(controller) { }

                #region TextEditController related operations
                public override void SelectAll() {
                    Controller.InputHandler.SelectAll(true);
                }

                public override void DeselectAll() {
                    // Collapses the selection by setting its length to 0, leaving the start where
                    // it is.
                    Controller.CaretSelectionLength = 0;
                }

                public override void Select(int start, int length) {
                    Controller.Select(start, length);
                }

                public override void ScrollToCaret() {
                    Controller.ScrollViewToCaret();
                }

                public override int GetSelectionStart() {
                    return Controller.CaretSelectionStart;
                }

                public override void SetSelectionStart(int value) {
                    Controller.CaretSelectionStart = value;
                }

                public override int GetSelectionLength() {
                    return Controller.CaretSelectionLength;
                }

                public override void SetSelectionLength(int value) {
                    Controller.CaretSelectionLength = value;
                }

                public override bool GetIsEditValueDifferFromEditText() {
                    return false;
                }
                public override bool GetIsSelectAllMode() {
                    // Answers from the caret state, and only once the caret exists; without a
                    // caret the result is false.
                    return Controller.CaretCreated && !Controller.Caret.State.AllowSelectAll();
                }
                #endregion

                public override string GetText() {
                    return Controller.Text;
                }

                public override void ResetSelection() {
                    Controller.Caret.State.ClearSelection();
                }

                public override string GetVisibleText() {
                    return Controller.Text;
                }

                public override string GetSelectedText() {
                    return Controller.SelectedText;
                }

                public override void SetSelectedText(string value) {
                    Controller.SelectedText = value;
                }

                /// <summary>
                /// F2 toggles between selecting everything and collapsing an existing selection.
                /// </summary>
                public override void ProcessF2() {
                    if(Controller.CaretSelectionLength == 0)
                        SelectAll();
                    else
                        Controller.CaretSelectionLength = 0;
                }
                #region EditText
                public override void FlushPendingEditActions() {

                }

                public override bool GetCanUndo() {
                    return Controller.UndoManager.Enabled;
                }

                /// <summary>
                /// A selection is simply removed. Otherwise nothing happens at the start of the
                /// text, and the word before the caret is selected, removed as one undo step and
                /// the caret updated.
                /// </summary>
                public override void RemoveWord() {
                    if(GetSelectionLength() != 0) {
                        Controller.InputHandler.RemoveSelectedChars();
                        return;
                    }
                    int charIndex = GetSelectionStart();
                    if(charIndex == 0)
                        return;
                    if(!SelectDocumentBlockWord()) {
                        // Without a matching document block, the word start comes from the plain
                        // text, and the range up to the caret is selected.
                        int wordStart = RemoveWordHelper.GetWordStart(GetText(), charIndex);
                        Select(wordStart, charIndex - wordStart);
                    }
                    Controller.UndoManager.Reset();
                    Controller.InputHandler.RemoveSelectedChars();
                    Controller.InputHandler.UpdateCaretPosition();
                }
                /// <summary>
                /// Finds the block holding the caret: the caret must be after the block start and
                /// at or before its end. With a block at 4 of length 6 and the caret at 8, 4 &lt; 8
                /// ≤ 10 matches.
                /// </summary>
                bool SelectDocumentBlockWord() {
                    CaretState state = Controller.Caret.State;
                    Document document = Controller.Document;
                    if(state.LineIndex > document.LinesCount)
                        return false;
                    int lineIndex = state.LineIndex;
                    DocumentLine line = document.Lines[lineIndex];
                    Block[] blocks = line.Blocks;
                    if(blocks == null) return false;
                    int charIndex = state.GetLeadingCharIndex();
                    Block b = null;
                    for(int i = 0; i < blocks.Length; i++) {
                        b = blocks[i];
                        if(b.StartIndex < charIndex && b.StartIndex + b.Length >= charIndex) {
                            // A block that does not allow navigation is selected as a whole, so it
                            // is removed as one unit.
                            if(!b.AllowNavigation) {
                                Controller.Select(lineIndex, b.StartIndex, b.Length);
                                return true;
                            }
                            // Otherwise the word start is searched in the block's own text and
                            // converted back to a line index.
                            int startIndex = RemoveWordHelper.GetWordStart(b.Text, charIndex - b.StartIndex);
                            Controller.Select(lineIndex, b.StartIndex + startIndex, charIndex - b.StartIndex - startIndex);
                            return true;
                        }
                    }
                    return false;
                }
                public override string GetEditText() {
                    return Controller.Text;
                }

                /// <summary>
                /// Null becomes empty, and equal text is left alone. With a non-normal casing,
                /// texts differing only in case are also left alone, so "ABC" does not replace
                /// "abc".
                /// </summary>
                public override void SetEditText(string value) {
                    if(value == null) value = String.Empty;
                    string editText= GetEditText();
                    if(editText == value) return;
                    if(Controller.CharacterCasing != CharacterCasing.Normal && editText.ToLower() == value.ToLower()) return;
                    // The baseline is updated before the document changes, so DoAfterTextChanged
                    // finds no difference and programmatic assignments raise no changing events.
                    cachedOldText = value;
                    Controller.Text = value;
                }
                #endregion EditText

                #region EditValue
                public override object GetEditValue() {
                        return GetEditText();
                }

                /// <summary>
                /// Null is stored as empty text; any other value is stored as its ToString result.
                /// </summary>
                public override void SetEditValue(object value) {
                    if(value == null) value = string.Empty;
                    SetEditText(value.ToString());
                }
                #endregion EditValue
                #region Operations

                public override void DoWndProc(ref Message m) {

                }

                /// <summary>
                /// Up and Down first ask the owner to spin; if it does, the key is handled and the
                /// caret does not move.
                /// </summary>
                public override void DoKeyDown(KeyEventArgs e) {
                    switch(e.KeyCode) {
                        case Keys.Up:
                            if(Controller.Owner.FireSpinRequest(null, true))
                                e.Handled = true;
                            break;
                        case Keys.Down:
                            if(Controller.Owner.FireSpinRequest(null, false))
                                e.Handled = true;
                            break;
                    }
                }
                public override void DoKeyPress(KeyPressEventArgs e) {
                }

                public override bool DoSpin(bool isUp) {
                    return false;
                }
                #endregion Operations

                public override bool GetIsMatch() {
                    return true;
                }

                internal void CatchUpAfterCreation() {
                    cachedOldText = Controller.Text;
                }
                /// <summary>
                /// Runs after every document text change. Nothing happens when the text matches the
                /// baseline.
                /// </summary>
                public override void DoAfterTextChanged(EventArgs e) {

                    string text = Controller.Text;
                    if(cachedOldText != text) {
                        ChangingEventArgs eventArgs = new ChangingEventArgs(cachedOldText, text);
                        eventArgs.IsTextChanging = true;
                        eventArgs.ModifiedByUser = Controller.Owner.Instance.GetModifiedByUser();
                        Controller.OnEditTextChanging(eventArgs);
                        // A cancelled change restores the old text and puts the caret at its end.
                        if(eventArgs.Cancel) {
                            Controller.Text = cachedOldText;
                            Controller.Caret.State.SetCaretToTextEnd();
                            return;
                        }
                        // Replacement is detected by reference, not by string value: a handler
                        // that returns an equal but different string instance still has it written
                        // back. Null becomes empty, and the baseline is updated before writing, so
                        // a repeated comparison finds no difference.
                        if(object.ReferenceEquals(text, eventArgs.NewValue)) {
                            cachedOldText = text;
                        } else {
                            text = eventArgs.NewValue == null ? string.Empty : eventArgs.NewValue.ToString();
                            cachedOldText = text;
                            Controller.Text = text;
                        }
                        Controller.OnEditTextChanged();
                    }
                }

                /// <summary>
                /// Decides whether the editor keeps a cursor key. Keys with modifiers are always
                /// kept; with the whole text selected plain keys are released, which with empty
                /// text and no selection covers every plain key.
                /// </summary>
                public override bool IsNeededCursorKey(Keys keyData) {
                    if((keyData & ~Keys.KeyCode) != 0)
                        return true;

                    if(GetSelectionLength() == GetText().Length)
                        return false;

                    // In right-to-left mode Left and Right are swapped, so the tests below reason
                    // in text order.
                    if(Controller.IsRightToLeft) {
                        switch(keyData) {
                            case Keys.Left: keyData = Keys.Right; break;
                            case Keys.Right: keyData = Keys.Left; break;
                        }
                    }
                    switch(keyData) {
                        // Left is released at the start with no selection, Right at the end with
                        // no selection, so focus can move on.
                        case Keys.Left:
                            if(GetSelectionStart() == 0 && GetSelectionLength() == 0)
                                return false;
                            return true;
                        case Keys.Right:
                            if(GetSelectionStart() == GetText().Length && GetSelectionLength() == 0)
                                return false;
                            return true;
                        case Keys.Up:
                        case Keys.Down:
                            // Up and Down are kept while autocomplete wants them; otherwise only
                            // by a multiline editor that does not have all text selected.
                            if(Controller.AutoCompleteProvider.IsNeededKey(keyData))
                                return true;
                            if(!Controller.Multiline)
                                return false;
                            if(GetSelectionLength() == GetText().Length)
                                return false;
                            return true;
                        default:
                            return true;
                    }
                }

                public override void DoClipboardPaste() {
                    Controller.InputHandler.ClipboardPaste();
                }

                /// <summary>
                /// SimpleStrategy leaves undo, delete and cut to the controller and input handler
                /// by returning false.
                /// </summary>
                public override bool DoUndo() {
                    return false;
                }

                public override bool DoDelete() {
                    return false;
                }

                public override bool DoClipboardCut() {
                    return false;
                }
            }
            #endregion SimpleStrategy

            #region ManagedStrategy
            /// <summary>
            /// Editing through a mask manager. The manager holds the real text and cursor; edits
            /// are sent to it, and the document and caret are synced from its display text
            /// afterwards, usually deferred.
            /// </summary>
            public class ManagedStrategy : SimpleStrategy {
                /// <summary>
                /// Set when the document must be synced from the manager; cleared at the start of
                /// UpdateVisualState.
                /// </summary>
                private bool deferredUpdateVisualStateRequired_;
                /// <summary>
                /// While non-zero, EM_SETSEL messages are not copied into the manager.
                /// </summary>
                private int lockEmSetSel = 0;
                /// <summary>
                /// Count of open ManagerChangesMarker scopes; while non-zero the manager's
                /// selection counts as current.
                /// </summary>
                private int insideManagerChange = 0;
                private const int EM_SETSEL = 177;
                private const int EM_UNDO = 199;
                private const int WM_NULL = 0;
                /// <summary>
                /// Nesting depth of DoWndProc; the outermost exit flushes a pending sync.
                /// </summary>
                int wndProcDepth = 0;
                public ManagedStrategy(TextEditController controller) : base(controller) { }

                private MaskManager Manager {
                    get { return Controller.ActualManager; }
                }
                /// <summary>
                /// Deliberately empty: the manager raises changing and changed events itself, which
                /// reach the owner through the holder.
                /// </summary>
                public override void DoAfterTextChanged(EventArgs e) { }
                #region Navigate

                /// <summary>
                /// Flushes a pending sync after scrolling.
                /// </summary>
                public override void ScrollToCaret() {
                    Controller.ScrollViewToCaret();
                    UpdateVisualStateIfRequired();
                }
                #endregion

                #region Selection processing

                /// <summary>
                /// The manager selects all and the document catches up later.
                /// </summary>
                public override void SelectAll() {
                    Manager.SelectAll();
                    UpdateVisualStateRequire();
                }

                private bool IsUpdateVisualStateRequired { get { return deferredUpdateVisualStateRequired_; } }

                /// <summary>
                /// Marks a sync as needed only once. Outside DoWndProc a WM_NULL message is posted
                /// to the editor's own window, so a later message pass through BeforeWndProc and
                /// DoWndProc flushes it.
                /// </summary>
                private void UpdateVisualStateRequire() {
                    if(deferredUpdateVisualStateRequired_)
                        return;
                    this.deferredUpdateVisualStateRequired_ = true;
                    if(wndProcDepth == 0) {
                        NativeMethods.PostMessage(Edit.Handle, WM_NULL, IntPtr.Zero, IntPtr.Zero);
                    }
                }

               
                private void UpdateVisualStateIfRequired() {
                    if(IsUpdateVisualStateRequired)
                        UpdateVisualState();
                }

                /// <summary>
                /// Copies the manager's state into the document. The flag is cleared first, so a
                /// sync request raised during the copy is kept for the next pass.
                /// </summary>
                private void UpdateVisualState() {
                    deferredUpdateVisualStateRequired_ = false;

                    if(Edit.IsDisposed)
                        return;

                    bool modified = false;

                    // EM_SETSEL is locked while selecting, so selection changes made here are not
                    // copied back into the manager.
                    lockEmSetSel++;
                    try {
                        // With the display text overridden, the document shows that text and only
                        // the caret or select-all state is adjusted.
                        if(Controller.IsUpdateVisualStateSupressed) {
                            Controller.ForceVisibleText(Controller.VisibleText);
                            Controller.UpdateSelectAllWhenFocused();
                            return;
                        }
                        MaskManager mgr = Manager;
                        // The document text is replaced only when it differs from the manager's
                        // display text, and the redraw after the lock is released happens only in
                        // that case.
                        if(mgr != null && Controller.Text != mgr.DisplayText) {
                            modified = true;
                            Controller.ForceVisibleText(mgr.DisplayText);
                        }
                        UpdateCursorPos();
                    } finally {
                        lockEmSetSel--;
                    }

                    if(modified)
                        Controller.Redraw(true);
                }

                /// <summary>
                /// Keys with modifiers are always kept, plain keys are released in select-all mode,
                /// and Left and Right are kept when the manager reports it can move in that
                /// direction.
                /// </summary>
                public override bool IsNeededCursorKey(Keys keyData) {
                    if((keyData & ~Keys.KeyCode) != 0)
                        return true;
                    if(GetIsSelectAllMode())
                        return false;
                    bool withShift = (keyData & Keys.Shift) == Keys.Shift;
                    switch(keyData & Keys.KeyCode) {
                        case Keys.Left: {
                            bool forthBack = MaskSettings.IsRtlArrowsLeftMeansFarAndRightMeansNear(Controller.IsRightToLeft);
                            return Manager.CursorMoveConditional(forthBack, withShift, true);
                        }
                        case Keys.Right: {
                            bool forthBack = MaskSettings.IsRtlArrowsLeftMeansFarAndRightMeansNear(Controller.IsRightToLeft);
                            return Manager.CursorMoveConditional(!forthBack, withShift, true);
                        }
                        default:
                            return false;
                    }
                }

                /// <summary>
                /// Turns the caret selection into an anchor and cursor pair. With no selection the
                /// caret's leading index is both; when the manager's anchor matches one end, the
                /// other end is the cursor.
                /// </summary>
                private SelectionStruct GetSel() {
                    int start = Controller.CaretSelectionStart;
                    int length = Controller.CaretSelectionLength;
                    if(start == 0 && length == 0) {
                        int leadingIndex = Controller.Caret.State.GetLeadingCharIndex();
                        return new SelectionStruct(leadingIndex, leadingIndex);
                    }
                    if(length == 0)
                        return new SelectionStruct(start, start);
                    int end = start + length;
                    if(Manager.DisplaySelectionAnchor == start)
                        return new SelectionStruct(start, end);
                    if(Manager.DisplaySelectionAnchor == end)
                        return new SelectionStruct(end, start);
                    // Otherwise the end nearer the caret becomes the cursor. With start 2, length
                    // 5 and the caret at 6, end 7 is nearer (1 against 4), so the cursor is 7 and
                    // the anchor 2.
                    int caretIndex = Controller.Caret.State.GetLeadingCharIndex();
                    int cursorPosition = Math.Abs(start - caretIndex) < Math.Abs(end - caretIndex) ? start : end;
                    int selectionAnchor = cursorPosition != start ? start : end;
                    return new SelectionStruct(selectionAnchor, cursorPosition);
                }

                /// <summary>
                /// True while a focused editor has the left button down over its text area;
                /// UpdateCursorPos uses it to leave the caret alone during a drag.
                /// </summary>
                private bool IsMouseSelectionStarted {
                    get {
                        if(!Controller.Owner.Instance.Focused)
                            return false;
                        if((Control.MouseButtons & MouseButtons.Left) != MouseButtons.Left)
                            return false;
                        return Controller.IsMouseInTextArea;
                    }
                }

                /// <summary>
                /// Moves the caret selection to match the manager's cursor and anchor. During a
                /// mouse drag nothing changes; when unfocused the manager's selection is applied
                /// directly.
                /// </summary>
                private void UpdateCursorPos() {
                    if(IsMouseSelectionStarted)
                        return;
                    if(!Controller.Owner.Instance.Focused) {
                        Controller.Select(Manager.DisplaySelectionStart, Manager.DisplaySelectionLength);
                        return;
                    }
                    SelectionStruct current = GetSel();
                    // Nothing is done when the caret already matches the manager.
                    if(current.CursorPosition == Manager.DisplayCursorPosition && current.SelectionAnchor == Manager.DisplaySelectionAnchor)
                        return;
                    // For a backward selection the caret is sometimes walked to the new cursor
                    // instead of reselecting. A full Select(anchor, cursor - anchor) with a
                    // negative length is used when anchors differ, the current selection runs
                    // forward, or the distance test favors it; anchor 8 and cursor 3 give
                    // Select(8, -5).
                    if(Manager.DisplayCursorPosition < Manager.DisplaySelectionAnchor) {
                        if(Manager.DisplaySelectionAnchor != current.SelectionAnchor || current.CursorPosition > current.SelectionAnchor
                            || current.SelectionAnchor - Manager.DisplayCursorPosition < Manager.DisplayCursorPosition - current.CursorPosition) {
                            Controller.Select(Manager.DisplaySelectionAnchor, Manager.DisplayCursorPosition - Manager.DisplaySelectionAnchor);
                        } else {
                            Controller.SetCaretAtSelectionStartTo(Manager.DisplayCursorPosition);
                            int selectionEnd = Controller.CaretSelectionStart + Controller.CaretSelectionLength;
                            if(selectionEnd != current.SelectionAnchor && selectionEnd == current.CursorPosition)
                                Controller.Select(Manager.DisplaySelectionAnchor, Manager.DisplayCursorPosition - Manager.DisplaySelectionAnchor);
                        }
                    } else {
                        Controller.Select(Manager.DisplaySelectionAnchor, Manager.DisplayCursorPosition - Manager.DisplaySelectionAnchor);
                    }
                    // The caret is scrolled into view after any change.
                    Controller.ScrollToCaret();
                }
                #endregion
                #region Navigation
                /// <summary>
                /// While manager changes are open or a sync is pending, the manager's values are
                /// newer than the caret's, so they are returned.
                /// </summary>
                public override int GetSelectionStart() {
                    if(IsSelectionUpdateMayBeNeeded) {
                        return Manager.DisplaySelectionStart;
                    }
                    return Controller.CaretSelectionStart;
                }

                /// <summary>
                /// A pending sync is flushed first; otherwise it would later overwrite the value
                /// set here.
                /// </summary>
                public override void SetSelectionStart(int value) {
                    UpdateVisualStateIfRequired();
                    Controller.CaretSelectionStart = value;
                }


                public override int GetSelectionLength() {
                    if(IsSelectionUpdateMayBeNeeded) {
                        return Manager.DisplaySelectionLength;
                    }
                    return Controller.CaretSelectionLength;
                }

                public override void SetSelectionLength(int value) {
                    UpdateVisualStateIfRequired();
                    Controller.CaretSelectionLength = value;
                }
                #endregion Navigation

                /// <summary>
                /// The manager inserts the text, replacing its selection; a sync is requested only
                /// when the insert succeeds.
                /// </summary>
                public override void SetSelectedText(string value) {
                    using(var marker = new ManagerChangesMarker(this)) {
                        if(Manager.Insert(value))
                            UpdateVisualStateRequire();
                    }
                }
                #region Common

                public override void RemoveWord() { }
                /// <summary>
                /// Select-all means the selected text equals the whole text, which is also true for
                /// empty text with an empty selection.
                /// </summary>
                public override bool GetIsSelectAllMode() {
                    return GetText() == GetSelectedText();
                }


                public override void ProcessF2() {
                    if(GetIsSelectAllMode())
                        DeselectAll();
                    else
                        SelectAll();
                }

                /// <summary>
                /// Unlike most edits here, a successful flush syncs immediately rather than
                /// deferring.
                /// </summary>
                public override void FlushPendingEditActions() {
                    using(var marker = new ManagerChangesMarker(this)) {
                        if(Manager.FlushPendingEditActions()) {
                            UpdateVisualState();
                        }
                    }
                }


                /// <summary>
                /// Spins the manager's value up or down, requests a sync and reports the spin as
                /// handled.
                /// </summary>
                public override bool DoSpin(bool isUp) {
                    using(var marker = new ManagerChangesMarker(this)) {
                        bool result = isUp ? Manager.SpinUp() : Manager.SpinDown();
                        UpdateVisualStateRequire();
                    }
                    return true;
                }
                /// <summary>
                /// Collapses the manager's cursor to the selection start without extending.
                /// </summary>
                public override void DeselectAll() {
                    using(var marker = new ManagerChangesMarker(this)) {
                        Manager.CursorToDisplayPosition(Manager.DisplaySelectionStart, false);
                        UpdateVisualStateRequire();
                    }
                }
                /// <summary>
                /// Moves the manager's cursor to its home position, dropping the selection.
                /// </summary>
                public override void ResetSelection() {
                    using(var marker = new ManagerChangesMarker(this)) {
                        Manager.CursorHome(false);
                        UpdateVisualStateRequire();
                    }
                }
                /// <summary>
                /// The first move places the anchor, the second extends to start + length, so a
                /// negative length selects backwards.
                /// </summary>
                public override void Select(int start, int length) {
                    using(var marker = new ManagerChangesMarker(this)) {
                        Manager.CursorToDisplayPosition(start, false);
                        Manager.CursorToDisplayPosition(start + length, true);
                        UpdateVisualStateRequire();
                    }
                }
                #endregion Common
                #region EditText
                /// <summary>
                /// True inside a manager change or while a sync is pending; selection reads use the
                /// manager during that time.
                /// </summary>
                public bool IsSelectionUpdateMayBeNeeded {
                    get { return insideManagerChange != 0 || IsUpdateVisualStateRequired; }
                }

                public override bool GetIsEditValueDifferFromEditText() {
                    return !Manager.IsEditValueAssignedAsFormattedText;
                }

                /// <summary>
                /// With the display text overridden the document text is returned; otherwise the
                /// manager's display text.
                /// </summary>
                public override string GetText() {
                    if(Controller.IsUpdateVisualStateSupressed) {
                        return Controller.Text;
                    }
                    return Manager.DisplayText;
                }

                public override string GetVisibleText() {
                    if(Controller.IsUpdateVisualStateSupressed) {
                        return Controller.Text;
                    }
                    return Manager.DisplayText;
                }

                public override string GetSelectedText() {
                    if(Controller.IsUpdateVisualStateSupressed) {
                        return Controller.SelectedText;
                    }
                    if(IsSelectionUpdateMayBeNeeded) {
                        // While the document lags behind, the selected text is cut from the
                        // manager's display text using its selection start and length.
                        return Manager.DisplayText.Substring(Manager.DisplaySelectionStart, Manager.DisplaySelectionLength);
                    }
                    return Controller.SelectedText;
                }


                public override string GetEditText() {
                    return Manager.GetCurrentEditText();
                }

                /// <summary>
                /// Null becomes empty; the manager is reset only for a different text, but the sync
                /// always runs at once so the document shows the value before the setter returns.
                /// </summary>
                public override void SetEditText(string value) {
                    if(value == null) value = String.Empty;
                    if(GetEditText() != value)
                        Manager.SetInitialEditText(value);
                    UpdateVisualState();
                }
                #endregion
                #region EditValue
                public override object GetEditValue() {
                    return Manager.GetCurrentEditValue();
                }
                /// <summary>
                /// The manager is reset only when the value differs by object.Equals; the sync
                /// always runs at once.
                /// </summary>
                public override void SetEditValue(object value) {
                    if(!object.Equals(Manager.GetCurrentEditValue(), value))
                        Manager.SetInitialEditValue(value);
                    UpdateVisualState();
                }

                #endregion
                #region Keyboard Processing
                /// <summary>
                /// Beeps only when the owner asks for beeps on error and the editor is editable.
                /// </summary>
                private void ProcessBeepOnError() {
                    if (Controller.ShouldBeepOnError && !Controller.ReadOnly) 
                        EditorsNativeMethods.MessageBeep(0x10); // MB_ICONHAND
                }

                #region Paste/Copy processing
                /// <summary>
                /// Pasting is skipped when the clipboard check disallows text. A rejected insert
                /// beeps instead of syncing.
                /// </summary>
                public override void DoClipboardPaste() {
                    if(!SafeClipboardWin.Instance.QueryAllowPasting(DataFormats.Text, false))
                        return;
                    using(var marker = new ManagerChangesMarker(this)) {
                        if(Manager.Insert(MaskBox.GetClipboardText(true))) {
                            UpdateVisualStateRequire();
                        } else {
                            ProcessBeepOnError();
                        }
                    }
                }

                /// <summary>
                /// Converts a typed character to manager input. Printable characters pass as
                /// themselves; Enter becomes CRLF and Tab a tab only in multiline editors that
                /// accept them; any other control character gives null.
                /// </summary>
                private string KeyCharToInsertableString(char keyChar) {
                    if(!Char.IsControl(keyChar))
                        return keyChar.ToString(CultureInfo.InvariantCulture);
                    if(keyChar == '\r' && Controller.Multiline && Controller.AcceptsReturn)
                        return "\r\n";
                    if(keyChar == '\t' && Controller.Multiline && Controller.AcceptsTab)
                        return "\t";
                    return null;
                }


                /// <summary>
                /// Copies a selection from outside into the manager. A range covering the whole
                /// text in either direction selects all: for text length 5, (0, -1), (0, 5), (5, 0)
                /// and (-1, 0) all do.
                /// </summary>
                private void UpdateManagerPositionsFromCurrentSelections(int anchor, int caret) {
                    int textLen = Controller.Text.Length;
                    if((anchor == 0 && (caret == -1 || caret >= textLen)) ||
                        (caret == 0 && (anchor == -1 || anchor >= textLen))) {
                        Manager.SelectAll();
                    } else {
                        // Otherwise the cursor is placed at the anchor and extended to the caret;
                        // a sync is requested when the texts differ or the range is empty.
                        Manager.CursorToDisplayPosition(anchor, false);
                        Manager.CursorToDisplayPosition(caret, true);
                        if(Controller.Text != Manager.DisplayText || anchor == caret) {
                            UpdateVisualStateRequire();
                        }
                    }
                }

                /// <summary>
                /// Undo runs in the manager, with a beep when it has nothing to undo. It always
                /// returns true, so the controller's own undo manager is never used under this
                /// strategy.
                /// </summary>
                public override bool DoUndo() {
                    using(var marker = new ManagerChangesMarker(this)) {
                        if(Manager.Undo()) {
                            UpdateVisualStateRequire();
                        } else {
                            ProcessBeepOnError();
                        }
                    }
                    return true;
                }
                /// <summary>
                /// A selection as anchor and cursor, so the direction is kept, unlike a start and
                /// length pair.
                /// </summary>
                private struct SelectionStruct {
                    public readonly int SelectionAnchor;
                    public readonly int CursorPosition;
                    public SelectionStruct(int selectionAnchor, int cursorPosition) {
                        SelectionAnchor = selectionAnchor;
                        CursorPosition = cursorPosition;
                    }
                }

                /// <summary>
                /// When mouse capture ends after a drag in a focused editor, the document's
                /// selection is copied into the manager.
                /// </summary>
                private void DoOnCaptureChanged() {
                    if(!Edit.Focused)
                        return;

                    SelectionStruct s = GetSel();
                    UpdateManagerPositionsFromCurrentSelections(s.SelectionAnchor, s.CursorPosition);
                }

                /// <summary>
                /// Cut copies first; if copying fails, nothing is deleted but true is still
                /// returned. A selected range is then deleted in the manager, with a beep on
                /// failure.
                /// </summary>
                public override bool DoClipboardCut() {
                    if(!DoClipboardCopy())
                        return true;
                    if(Manager.IsSelection) {
                        using(var marker = new ManagerChangesMarker(this)) {
                            if(Manager.Delete()) {
                                UpdateVisualStateRequire();
                            } else {
                                ProcessBeepOnError();
                            }
                        }
                    }
                    return true;
                }

                #endregion Paste/Copy processing
                #region matching
                public override bool GetIsMatch() {
                    return Manager.IsMatch;
                }
                #endregion matching

                #region KeyPress
                /// <summary>
                /// Keeps typed characters away from the document when the manager's result differs
                /// from what the document would do alone: Handled is set, and the controller skips
                /// its own insertion and waits for the sync.
                /// </summary>
                public override void DoKeyPress(KeyPressEventArgs e) {
                    switch(e.KeyChar) {
                        case '\u0003': // Ctrl+C
                            if(!Controller.ShortcutsEnabled)
                                return;
                            DoClipboardCopy();
                            e.Handled = true;
                            return;
                        case '\u0016': // Ctrl+V
                            if(!Controller.ShortcutsEnabled)
                                return;
                            if(!Controller.ReadOnly) {
                                DoClipboardPaste();
                                e.Handled = true;
                            }
                            return;
                        case '\u0018': // Ctrl+X
                            if(!Controller.ShortcutsEnabled)
                                return;
                            if(Controller.ReadOnly)
                                DoClipboardCopy();
                            else
                                DoClipboardCut();
                            e.Handled = true;
                            return;
                        case '\u001A': // Ctrl+Z
                            if(!Controller.ShortcutsEnabled)
                                return;
                            if(!Controller.ReadOnly) {
                                e.Handled = DoUndo();
                            }
                            return;
                        case '\b':
                            if(!Controller.ReadOnly) {
                                using (ManagerChangesMarker marker = new ManagerChangesMarker(this)) {
                                    if (Manager.Backspace()) {
                                        // When the manager's backspace gives the same text as the
                                        // document's own backspace, Handled stays false and the
                                        // document deletes the character itself; the sync is still
                                        // requested.
                                        if (Manager.DisplayText != Controller.Document.GetLineBackspaceText(Controller.Caret.State.LineIndex, Controller.Caret.State.GetLeadingCharIndex())) {
                                            e.Handled = true;
                                        }
                                        UpdateVisualStateRequire();
                                    } else {
                                        e.Handled = true;
                                        ProcessBeepOnError();
                                    }
                                }
                            }
                            break;
                        default:
                            // Already handled input and IME composition are left alone.
                            if(e.Handled) return;
                            
                            if (Controller.ImeProcessor.IsImeInProgress) return;
                            if(Controller.ReadOnly) return;
                            string input = KeyCharToInsertableString(e.KeyChar);
                            // Control characters with no input form are marked handled so nothing
                            // is inserted.
                            if(input == null) {
                                e.Handled = true;
                                return;
                            }
                            using(var marker = new ManagerChangesMarker(this)) {
                                if(Manager.Insert(input)) {
                                    // When the manager reports a final state, the sync happens at
                                    // once instead of deferred.
                                    if(Manager.IsFinal) {
                                        e.Handled = true;
                                        UpdateVisualState();
                                        return;
                                    }
                                    // Handled is set only when the manager's text differs from the
                                    // document's own result for this input; when they match, the
                                    // document inserts the character itself.
                                    if(Manager.DisplayText != Controller.Document.GetLineChangeText(Controller.Caret.State.LineIndex, input)) {
                                        e.Handled = true;
                                    }
                                    UpdateVisualStateRequire();
                                } else {
                                    e.Handled = true;
                                    ProcessBeepOnError();
                                }
                            }
                            break;
                    }
                }
                #endregion KeyPress

                #region KeyDown
                /// <summary>
                /// Navigation keys go through the manager. When it can move, the key stays
                /// unhandled, so the controller also moves the caret and the later sync reconciles
                /// both; when it cannot, the key is handled and nothing moves.
                /// </summary>
                public override void DoKeyDown(KeyEventArgs e) {
                    switch(e.KeyCode) {
                        // Up and Down only ask the owner to spin, and only when editable.
                        case Keys.Up:
                            if(!Controller.ReadOnly) {
                                if(Controller.Owner.FireSpinRequest(null, true))
                                    e.Handled = true;
                            }
                            break;
                        case Keys.Left:
                            using(var marker = new ManagerChangesMarker(this)) {
                                bool forthBack = MaskSettings.IsRtlArrowsLeftMeansFarAndRightMeansNear(Controller.IsRightToLeft);
                                if(Manager.CursorMoveConditional(forthBack, e.Shift, false)) {
                                    UpdateVisualStateRequire();
                                } else {
                                    e.Handled = true;
                                }
                            }
                            break;
                        case Keys.Down:
                            if(!Controller.ReadOnly) {
                                if(Controller.Owner.FireSpinRequest(null, false))
                                    e.Handled = true;
                            }
                            break;
                        case Keys.Right:
                            using(var marker = new ManagerChangesMarker(this)) {
                                bool forthBack = MaskSettings.IsRtlArrowsLeftMeansFarAndRightMeansNear(Controller.IsRightToLeft);
                                if(Manager.CursorMoveConditional(!forthBack, e.Shift, false)) {
                                    UpdateVisualStateRequire();
                                } else {
                                    e.Handled = true;
                                }
                            }
                            break;
                        case Keys.Home:
                            using(var marker = new ManagerChangesMarker(this)) {
                                if(Manager.CursorHome(e.Shift)) {
                                    UpdateVisualStateRequire();
                                } else {
                                    e.Handled = true;
                                }
                            }
                            break;
                        case Keys.End:
                            using(var marker = new ManagerChangesMarker(this)) {
                                if(Manager.CursorEnd(e.Shift)) {
                                    UpdateVisualStateRequire();
                                } else {
                                    e.Handled = true;
                                }
                            }
                            break;
                        // Delete is handled only when the manager's result differs from the
                        // document's plain delete.
                        case Keys.Delete:
                            if(!Controller.ReadOnly) {
                                e.Handled = DoDelete();
                            }
                            break;
                        case Keys.Back:
                            if(e.Alt && !Controller.ReadOnly) {
                                e.Handled = DoUndo();
                            }
                            break;
                        // Ctrl+Insert copies and Shift+Insert pastes through the manager, and the
                        // key is always handled. In read-only mode it returns early and the
                        // controller's own handler skips read-only too.
                        case Keys.Insert:
                            if(Controller.ReadOnly)
                                return;
                            if(e.Control)
                                DoClipboardCopy();
                            if(e.Shift)
                                DoClipboardPaste();
                            e.Handled = true;
                            break;
                    }
                }
                #endregion KeyDown
                #endregion Keyboard Processing
                #region CommonWndProc
                /// <summary>
                /// WM_CLEAR: deletes through the manager, beeps on failure, and always requests a
                /// sync.
                /// </summary>
                private void DoClear(ref Message m) {
                    using(var marker = new ManagerChangesMarker(this)) {
                        if(Manager.Delete()) {
                            // When the manager's result equals a plain line delete, the document
                            // performs the plain delete itself, as the Delete key does. The sync is
                            // still deferred to the outermost exit.
                            if (Manager.DisplayText == Controller.Document.GetLineDelText(Controller.Caret.State.LineIndex))
                            {
                                Controller.ProcessDeleteKey(false);
                            }
                        }
                        else {
                            ProcessBeepOnError();
                        }
                        UpdateVisualStateRequire();
                    }
                }
                /// <summary>
                /// Copies the document's selected text; the result is false for password editors or
                /// an empty selection.
                /// </summary>
                private bool DoClipboardCopy() {
                    return Controller.InputHandler.Copy();
                }

                /// <summary>
                /// The return value means handled. A failed delete and a result that differs from
                /// the document's own delete both return true; a matching result returns false, so
                /// the caller performs the plain delete.
                /// </summary>
                public override bool DoDelete() {
                    bool modified = false;
                    using (var marker = new ManagerChangesMarker(this)) {
                        if (Manager.Delete()) {
                            if (Manager.DisplayText != Controller.Document.GetLineDelText(Controller.Caret.State.LineIndex)) {
                                modified = true;
                            }
                            UpdateVisualStateRequire();
                        }
                        else {
                            modified = true;
                        }
                    }
                    return modified;
                }
                #endregion CommonWndProc

                #region DoWndProc
                /// <summary>
                /// Routes edit messages to the manager. The depth counter keeps
                /// UpdateVisualStateRequire from posting messages while inside, and the outermost
                /// exit flushes a pending sync in finally, even after an exception.
                /// </summary>
                public override void DoWndProc(ref Message m) {
                    wndProcDepth++;
                    try {
                        switch(m.Msg) {
                            case EM_SETSEL:
                                // Per Win32, EM_SETSEL carries the anchor in wParam and the caret
                                // in lParam; it is ignored while UpdateVisualState is selecting.
                                if(lockEmSetSel == 0) {
                                    Int32 anchor = NativeMethods.GetInt(m.WParam);
                                    Int32 caret = NativeMethods.GetInt(m.LParam);
                                    UpdateManagerPositionsFromCurrentSelections(anchor, caret);
                                }
                                break;
                            case EM_UNDO:
                            case 0x0304: // WM_UNDO
                                DoUndo(); break;
                            case 0x0302: // WM_PASTE
                                DoClipboardPaste(); break;
                            case 0x0303: // WM_CLEAR
                                DoClear(ref m); break;
                            case 0x0300: // WM_CUT
                                DoClipboardCut(); break;
                            case 0x0301: // WM_COPY
                                DoClipboardCopy(); break;
                            case 0x0215: // WM_CAPTURECHANGED
                                DoOnCaptureChanged(); break;
                        }
                    } finally {
                        wndProcDepth--;
                        if(wndProcDepth == 0)
                            UpdateVisualStateIfRequired();
                    }
                }
                #endregion DoWndProc

                /// <summary>
                /// Marks a scope of manager changes through the strategy's counter; it is a struct
                /// so each using block costs no allocation, and disposing decrements the count.
                /// </summary>
                private struct ManagerChangesMarker : IDisposable {
                    readonly ManagedStrategy Strategy;
                    public ManagerChangesMarker(ManagedStrategy strategy) {
                        Strategy = strategy;
                        Strategy.insideManagerChange++;
                    }
                    public void Dispose() {
                        Strategy.insideManagerChange--;
                    }
                }
            }
            #endregion ManagedStrategy
        }

        #region TextInputHandler
        /// <summary>
        /// Caret navigation, selection, clipboard and document editing shared by both strategies;
        /// it works through the controller that the owner exposes.
        /// </summary>
        protected internal class TextInputHandler {
            private readonly ITextEditControllerOwner owner;
            public TextInputHandler(ITextEditControllerOwner owner) {
                this.owner = owner;
            }
            protected TextEditController Controller { get { return owner.EditController; } }
            protected Document Document { get { return Controller.Document; } }
            protected TextEditControllerViewInfo ViewInfo { get { return Controller.ViewInfo; } }
            internal CaretState CaretState { get { return Controller.Caret.State; } }
            #region ProcessArrow
            /// <summary>
            /// With a selection and no Shift, Right collapses to the selection's right edge: start
            /// 3, length 4 gives 7, while length -4 gives 3. Otherwise the caret moves one step or
            /// one word.
            /// </summary>
            public void ProcessRightButton(int lineIndex, int selStart, int selLength, bool hasControlModifier) {
                if(!CaretState.UnderSelection && selStart > -1 && selLength != 0) {
                    CaretState.LineIndex = lineIndex;
                    CaretState.CharIndex = selLength < 0 ? selStart : selStart + selLength;
                } else
                    MoveCaretToTheRight(hasControlModifier);
                // The undo group is reset when the caret leaves the position the undo manager is
                // tracking.
                if(!Controller.UndoManager.IsInCurrentState(CaretState.GetLeadingCharIndex(), CaretState.LineIndex))
                    Controller.UndoManager.Reset();
            }
            /// <summary>
            /// In right-to-left text the visual right is the previous character.
            /// </summary>
            public void MoveCaretToTheRight(bool hasControlModifier) {
                if(Controller.IsRightToLeft)
                    DecrementCharIndex(hasControlModifier);
                else
                    IncrementCharIndex(hasControlModifier);
            }
            /// <summary>
            /// Mirrors ProcessRightButton: start 3, length 4 collapses to 3, while length -4
            /// collapses to -1.
            /// </summary>
            public void ProcessLeftButton(int lineIndex, int selStart, int selLength, bool hasControlModifier) {
                if(!CaretState.UnderSelection && selStart > -1 && selLength != 0) {
                    CaretState.LineIndex = lineIndex;
                    CaretState.CharIndex = selLength < 0 ? selStart + selLength : selStart;
                } else
                    MoveCaretToTheLeft(hasControlModifier);
                if(!Controller.UndoManager.IsInCurrentState(CaretState.GetLeadingCharIndex(), CaretState.LineIndex))
                    Controller.UndoManager.Reset();
            }
            public void MoveCaretToTheLeft(bool hasControlModifier) {
                if(Controller.IsRightToLeft)
                    IncrementCharIndex(hasControlModifier);
                else
                    DecrementCharIndex(hasControlModifier);
            }
            /// <summary>
            /// The character index is saved before moving between lines.
            /// </summary>
            public void ProcessUpButton() {
                CaretState.SaveCharIndex();
                ProcessLineNavigateCore(true);
            }
            void ProcessLineNavigateCore(bool navigateUp) {
                using(System.Drawing.StringFormat format = new System.Drawing.StringFormat()) {
                    ViewInfo.ConfigureStringFormat(format);
                    DocumentLine line = Document.Lines[CaretState.LineIndex];
                    Point pos = Controller.TextProvider.GetCPByChar(line, format, CaretState.CharIndex, CaretState.Trailing);
                    int stubHeight = line.Size.Height;
                    if(line.SubLineCount > 1)
                        stubHeight /= line.SubLineCount;
                    pos.Y = navigateUp ? pos.Y - stubHeight + 1 : pos.Y + stubHeight + 1;
                    // X is nudged one pixel outward from the text area edge and inward otherwise,
                    // so the hit-test does not land on the boundary between two characters.
                    if(pos.X == ViewInfo.TextAreaBounds.X)
                        pos.X--;
                    else
                        pos.X++;
                    SetCharIndexByPosition(pos, false);
                }
            }
            /// <summary>
            /// Page navigation resets the undo group only in multiline editors.
            /// </summary>
            public void ProcessPageButton(bool navigateUp) {
                CaretState.SaveCharIndex();
                ProcessPageNavigateCore(navigateUp);
                if(Controller.Multiline)
                    Controller.UndoManager.Reset();
            }

            /// <summary>
            /// Does nothing when the whole text fits. Otherwise the caret's point is kept and the
            /// view scrolls by one text area height.
            /// </summary>
            void ProcessPageNavigateCore(bool navigateUp) {
                if(ViewInfo.TextBounds.Height <= ViewInfo.TextAreaBounds.Height)
                    return;
                using(System.Drawing.StringFormat format = new System.Drawing.StringFormat()) {
                    ViewInfo.ConfigureStringFormat(format);
                    int lineIndex = CaretState.LineIndex;
                    DocumentLine line = Document.Lines[lineIndex];
                    Point pos = Controller.TextProvider.GetCPByChar(line, format, CaretState.CharIndex, CaretState.Trailing);
                    DevExpress.XtraEditors.VScrollBar scrollBar = ViewInfo.ScrollInfo.VScroll;
                    if(scrollBar == null) return;
                    var scrollBarValue = scrollBar.Value;
                    // Caret updates are locked while the scroll bar moves, so the scroll handling
                    // does not reposition the caret mid-step.
                    Controller.LockUpdateCaret();
                    try {
                        if(navigateUp) scrollBar.Value = Math.Max(0, scrollBar.Value - ViewInfo.TextAreaBounds.Height);
                        else {
                            // Down is clamped to the last full page: text 500 tall, area 100,
                            // value 350 gives min(450, 400) = 400.
                            int maxTextHeight = Math.Max(0, ViewInfo.TextBounds.Height - ViewInfo.TextAreaBounds.Height);
                            scrollBar.Value = Math.Min(scrollBar.Value + ViewInfo.TextAreaBounds.Height, maxTextHeight);
                        }
                    } finally {
                        Controller.UnlockUpdateCaret();
                    }
                    // If the scroll bar could not move, the caret jumps to the start or end of the
                    // document.
                    if(scrollBarValue == scrollBar.Value) {
                        ProcessEndHomeButton(navigateUp, true);
                        return;
                    }
                    // The same screen point, nudged one pixel, is hit-tested against the scrolled
                    // text; if the caret stays on its line, it goes to the document start or end
                    // instead.
                    pos.Y = pos.Y + 1;
                    pos.X = Controller.IsRightToLeft ? pos.X - 1 : pos.X + 1;
                    SetCharIndexByPosition(pos, false);
                    if(lineIndex == CaretState.LineIndex) {
                        ProcessEndHomeButton(navigateUp, true);
                    }
                }
            }
            public void ProcessDownButton() {
                CaretState.SaveCharIndex();
                ProcessLineNavigateCore(false);
            }
            /// <summary>
            /// Letters, digits and non-spacing marks count as word characters for Ctrl navigation
            /// and double-click selection.
            /// </summary>
            protected virtual bool IsWordChar(char symbol) {
                return Char.IsLetterOrDigit(symbol) || CharUnicodeInfo.GetUnicodeCategory(symbol) == UnicodeCategory.NonSpacingMark;
            }
            /// <summary>
            /// Steps the caret back by one character or, with Ctrl, by one word. A line without
            /// text moves to the previous line at index 0.
            /// </summary>
            void DecrementCharIndex(bool hasControlModifier) {
                int lineIndex = CaretState.LineIndex;
                DocumentLine line = Document.Lines[lineIndex];
                string text = line.Text;
                if(text == null) {
                    DecrementLineIndex();
                    CaretState.CharIndex = 0;
                    return;
                }
                int lineLength = line.Length;

                int charIndex = CaretState.GetLeadingCharIndex() - 1;
                if(!String.IsNullOrEmpty(text)) {
                    // The index is clamped before reading, and the step skips a low surrogate or a
                    // combining mark, so the caret never lands inside a surrogate pair or between
                    // a base letter and its mark.
                    var ch = text[Math.Min(Math.Max(charIndex, 0), line.Length - 1)];
                    if(Char.IsLowSurrogate(ch))
                        charIndex--;
                    var uniCategory = char.GetUnicodeCategory(ch);
                    switch(uniCategory) {
                        case UnicodeCategory.NonSpacingMark:
                        case UnicodeCategory.SpacingCombiningMark:
                        case UnicodeCategory.EnclosingMark:
                            charIndex--; break;
                    }
                }
                int newCharIndex = charIndex;

                // With Ctrl the target becomes the start of the word. In "abc" with the caret at
                // 3, the word search runs past index 0 and returns -1, which is clamped to 0
                // below.
                if(hasControlModifier)
                    newCharIndex = GetWordStartIndex(text, newCharIndex, lineLength);
                if(newCharIndex < 0) {
                    // On the first line, or when the negative index came from the word search, the
                    // caret stops at 0; otherwise it moves to the end of the previous visible
                    // line.
                    if(lineIndex == 0 || charIndex >= 0)
                        newCharIndex = 0;
                    else {
                        lineIndex = GetPreviousVisibleLineIndex(lineIndex);
                        line = Document.Lines[lineIndex];
                        newCharIndex = line.Length;
                    }
                }
                if(newCharIndex < line.Length) {
                    Block b = GetDocumentBlock(line, newCharIndex);
                    // A caret inside a block that does not allow navigation snaps to the block
                    // start, so such a block is stepped over as a unit.
                    if(b != null && !b.AllowNavigation) {
                        if(newCharIndex < b.StartIndex + b.Length)
                            newCharIndex = b.StartIndex;
                    }
                }
                CaretState.CharIndex = newCharIndex;
                CaretState.LineIndex = lineIndex;
            }

            protected virtual int GetPreviousVisibleLineIndex(int lineIndex) {
                return lineIndex - 1;
            }

            /// <summary>
            /// Finds the block whose range, start to start + length - 1 inclusive, covers the
            /// index; null when the line has no blocks.
            /// </summary>
            private Block GetDocumentBlock(DocumentLine line, int index) {
                Block[] blocks = line.Blocks;
                if(blocks == null)
                    return null;
                for(int i = 0; i < blocks.Length; i++) {
                    Block b = blocks[i];
                    if(b.StartIndex <= index && b.StartIndex + b.Length - 1 >= index) {
                        return b;
                    }
                }
                return null;
            }
            /// <summary>
            /// Steps the caret forward by one character or, with Ctrl, to the next word. A line
            /// without text moves to the next line at index 0.
            /// </summary>
            void IncrementCharIndex(bool hasControlModifier) {
                int lineIndex = CaretState.LineIndex;
                DocumentLine line = Document.Lines[lineIndex];
                string text = line.Text;
                if(text == null) {
                    IncrementLineIndex();
                    CaretState.CharIndex = 0;
                    return;
                }
                int lineLength = line.Length;

                int charIndex = CaretState.GetLeadingCharIndex();
                if(!String.IsNullOrEmpty(text)) {
                    // A high surrogate and a following combining mark are skipped together with
                    // the current character, keeping pairs and marks together.
                    var ch = text[Math.Min(charIndex, text.Length - 1)];
                    if(Char.IsHighSurrogate(ch))
                        charIndex++;
                    var nextChar = text[Math.Min(charIndex + 1, text.Length - 1)];
                    var uniCategory = char.GetUnicodeCategory(nextChar);
                    switch(uniCategory) {
                        case UnicodeCategory.NonSpacingMark:
                        case UnicodeCategory.SpacingCombiningMark:
                        case UnicodeCategory.EnclosingMark:
                            charIndex++; break;
                    }
                }
                int newCharIndex = charIndex + 1;

                if(hasControlModifier)
                    newCharIndex = GetWordEndIndex(text, newCharIndex - 1, lineLength);
                // Past the line end, the last line keeps the caret at its end; other lines
                // continue at index 0 of the next visible line.
                if(newCharIndex > lineLength) {
                    if(lineIndex >= Document.LinesCount - 1)
                        newCharIndex = lineLength;
                    else {
                        lineIndex = GetNextVisibleLineIndex(lineIndex);
                        newCharIndex = 0;
                    }
                }
                CaretState.LineIndex = lineIndex;
                if(newCharIndex < line.Length) {
                    Block b = GetDocumentBlock(line, newCharIndex);
                    // Entering a block that does not allow navigation jumps to its last character
                    // on the trailing side, so the whole block is passed at once.
                    if(b != null && !b.AllowNavigation) {
                        if(newCharIndex > b.StartIndex) {
                            CaretState.SetCharIndex(b.StartIndex + b.Length - 1, true);
                            return;
                        }
                    }
                }
                CaretState.CharIndex = newCharIndex;
            }
            protected virtual int GetNextVisibleLineIndex(int lineIndex) {
                return lineIndex + 1;
            }
            /// <summary>
            /// Scans backwards. Whitespace is skipped until a non-space character is found, then
            /// the scan stops at the first whitespace or non-word character. In "foo bar" from
            /// index 6 it stops at the space at 3 and returns 4; if it never stops it returns -1.
            /// </summary>
            protected virtual int GetWordStartIndex(string text, int charIndex, int length) {
                bool skeepLastSpace = false;
                int newCharIndex = charIndex;
                for(; newCharIndex >= 0; newCharIndex--) {
                    if(newCharIndex < length) {
                        char ch = text[newCharIndex];
                        bool isWhiteSpace = Char.IsWhiteSpace(ch);
                        if(!isWhiteSpace || skeepLastSpace) {
                            skeepLastSpace = true;
                            if(isWhiteSpace || !IsWordChar(ch)) {
                                // The result is capped at the starting index, so a punctuation
                                // mark found at the start stays where it is: in "a.b" from index 1
                                // the result is 1.
                                newCharIndex = Math.Min(charIndex, newCharIndex + 1);
                                break;
                            }
                        }
                    }
                }
                return newCharIndex;
            }
            /// <summary>
            /// Scans forward to the start of the next word. In "foo bar" from index 0 the space
            /// sets allowBreak and "b" ends the scan at 4; a non-word character stops it at that
            /// character, but at least one past the start. Reaching the end returns the length.
            /// </summary>
            protected virtual int GetWordEndIndex(string text, int charIndex, int length) {
                bool allowBreak = false;
                bool regularCharFounded = false;
                int newCharIndex = charIndex;
                for(; newCharIndex < length; newCharIndex++) {
                    char ch = text[newCharIndex];
                    bool isWhiteSpace = Char.IsWhiteSpace(ch);
                    if(isWhiteSpace) {
                        if(regularCharFounded)
                            allowBreak = true;
                    } else {
                        regularCharFounded = true;
                        if(allowBreak)
                            break;
                        if(!IsWordChar(ch)) {
                            newCharIndex = Math.Max(charIndex + 1, newCharIndex);
                            break;
                        }
                    }
                }
                return newCharIndex;
            }
            /// <summary>
            /// Line moves are clamped to the first and last line.
            /// </summary>
            void DecrementLineIndex() {
                CaretState.LineIndex = Math.Max(GetPreviousVisibleLineIndex(CaretState.LineIndex), 0);
            }
            void IncrementLineIndex() {
                CaretState.LineIndex = Math.Min(GetNextVisibleLineIndex(CaretState.LineIndex), Document.LinesCount - 1);
            }
            /// <summary>
            /// With Ctrl, Home and End go to the document's first character or last line end.
            /// Without word wrap they go to the line's home index, 0 here, or its end.
            /// </summary>
            public void ProcessEndHomeButton(bool isHome, bool hasControlModifier) {
                if(hasControlModifier) {
                    if(isHome) {
                        CaretState.LineIndex = 0;
                        CaretState.CharIndex = 0;
                    } else {
                        int lastLineIndex = Document.LinesCount - 1;
                        CaretState.CharIndex = Document.Lines[lastLineIndex].Length;
                        CaretState.LineIndex = lastLineIndex;
                    }
                } else {
                    if(!Controller.WordWrap) {
                        if(isHome)
                            CaretState.CharIndex = GetHomeIndexSimple();
                        else
                            CaretState.CharIndex = Document.Lines[CaretState.LineIndex].Length;
                        return;
                    }
                    // With word wrap the current visual row is hit-tested at x -1 and at the
                    // control width to find the first and last characters on that row.
                    using(System.Drawing.StringFormat format = new System.Drawing.StringFormat()) {
                        ViewInfo.ConfigureStringFormat(format);

                        int lineIndex = CaretState.LineIndex;
                        DocumentLine line = Document.Lines[lineIndex];
                        Point pos = Controller.TextProvider.GetCPByChar(line, format, CaretState.CharIndex, CaretState.Trailing);
                        pos.Y = pos.Y + 1;
                        pos.X = -1;

                        bool leftTrailing,
                        rightTrailing;
                        int firstIndex = GetCharIndexByPosition(line, lineIndex, pos, false, out leftTrailing);
                        pos.X = Controller.Owner.Instance.Width;
                        int lastIndex = GetCharIndexByPosition(line, lineIndex, pos, false, out rightTrailing);
                        // Visual indexes count a trailing hit as the next character; they are
                        // compared to decide which hit is logically first in mixed-direction text.
                        int visFirstIndex = leftTrailing ? firstIndex + 1 : firstIndex;
                        int visLastIndex = rightTrailing ? lastIndex + 1 : lastIndex;
                        // A trailing hit is moved over a surrogate pair or a combining mark, as in
                        // IncrementCharIndex.
                        if(leftTrailing) {
                            var ch = line.Text[Math.Min(firstIndex, line.Length - 1)];
                            if(Char.IsHighSurrogate(ch))
                                firstIndex++;
                            var nextChar = line.Text[Math.Min(firstIndex + 1, line.Text.Length - 1)];
                            var uniCategory = char.GetUnicodeCategory(nextChar);
                            switch(uniCategory) {
                                case UnicodeCategory.NonSpacingMark:
                                case UnicodeCategory.SpacingCombiningMark:
                                case UnicodeCategory.EnclosingMark:
                                    firstIndex++; break;
                            }
                        }
                        if(rightTrailing) {
                            var ch = line.Text[Math.Min(lastIndex, line.Length - 1)];
                            if(Char.IsHighSurrogate(ch))
                                lastIndex++;
                            var nextChar = line.Text[Math.Min(lastIndex + 1, line.Text.Length - 1)];
                            var uniCategory = char.GetUnicodeCategory(nextChar);
                            switch(uniCategory) {
                                case UnicodeCategory.NonSpacingMark:
                                case UnicodeCategory.SpacingCombiningMark:
                                case UnicodeCategory.EnclosingMark:
                                    lastIndex++; break;
                            }
                        }

                        // Home takes whichever hit has the smaller visual index; with 10 and 20 it
                        // takes the first. End takes the larger.
                        if(isHome) {
                            if(visFirstIndex < visLastIndex)
                                CaretState.SetCharIndex(firstIndex, leftTrailing);
                            else
                                CaretState.SetCharIndex(lastIndex, rightTrailing);
                            return;
                        }
                        if(visFirstIndex > visLastIndex)
                            CaretState.SetCharIndex(firstIndex, leftTrailing);
                        else
                            CaretState.SetCharIndex(lastIndex, rightTrailing);
                    }
                }
            }
            /// <summary>
            /// Overridable home position for rows without word wrap; 0 here.
            /// </summary>
            protected virtual int GetHomeIndexSimple() { return 0; }
            #endregion ProcessArrow
            #region Process back and delete button
            /// <summary>
            /// Removes the selection if there is one. Otherwise it deletes the character before the
            /// caret, or at a line start joins the line to the previous one by removing the break
            /// between them.
            /// </summary>
            public void ProcessBackButton() {
                if(!RemoveSelectedChars()) {
                    CaretState.ClearSelection();
                    int charIndex = CaretState.GetLeadingCharIndex();
                    if(charIndex > 0) {
                        Remove(CaretState.LineIndex, true);
                    } else if(CaretState.LineIndex > 0) {
                        int startLineIndex = CaretState.LineIndex - 1;
                        int endLineIndex = CaretState.LineIndex;
                        int startCharIndex = Document.Lines[CaretState.LineIndex - 1].Length;
                        int endCharIndex = charIndex;
                        Document.RemoveString(startLineIndex, startCharIndex, endLineIndex, endCharIndex, true);
                    } else {
                        Remove(CaretState.LineIndex, true);
                    }
                }
                ViewInfo.CalcViewInfo();
            }
            /// <summary>
            /// Removes the selection if there is one. A plain Delete at the end of a line that is
            /// not the last joins the next line to it; otherwise it removes the character under the
            /// caret.
            /// </summary>
            public void ProcessDeleteButton(bool control) {
                if(!RemoveSelectedChars()) {
                    CaretState.ClearSelection();
                    var line = Document.Lines[CaretState.LineIndex];
                    if(!control) {
                        if(CaretState.GetLeadingCharIndex() == line.Length && CaretState.LineIndex < Document.LinesCount - 1)
                            Document.RemoveString(CaretState.LineIndex, line.Length, CaretState.LineIndex + 1, 0, true);
                        else
                            Remove(CaretState.LineIndex, false);
                    } else {
                        // Ctrl+Delete selects up to the next word and removes it as one undo step.
                        CaretState.UnderSelection = true;
                        IncrementCharIndex(true);
                        Controller.UndoManager.Reset();
                        Controller.InputHandler.RemoveSelectedChars();
                        Controller.InputHandler.UpdateCaretPosition();
                    }
                }
                ViewInfo.CalcViewInfo();
            }
            #endregion Process back and delete button

            #region Clipboard
            public void SetSelectedText(string value) {
                Insert(value);
            }
            /// <summary>
            /// Builds the selected text across lines. It returns empty for an empty document, both
            /// selection lines negative, or out-of-range indexes.
            /// </summary>
            public string GetSelectedText() {
                if(!Document.HasText)
                    return String.Empty;
                int startLineIndex = Math.Min(CaretState.SelectionStartLine, CaretState.SelectionEndLine);
                int endLineIndex = Math.Max(CaretState.SelectionStartLine, CaretState.SelectionEndLine);
                if(startLineIndex < 0 && endLineIndex < 0)
                    return String.Empty;
                string startText = Document.Lines[startLineIndex].Text;
                string endText = Document.Lines[endLineIndex].Text;

                int startCharIndex = GetSelectionStartCharIndex(startLineIndex);
                if(startCharIndex < 0 || startCharIndex > startText.Length)
                    return String.Empty;
                int endLineCharIndex = GetSelectionEndCharIndex(endLineIndex);
                if(endLineCharIndex < 0 || endLineCharIndex > endText.Length)
                    return String.Empty;
                if(startLineIndex == endLineIndex)
                    return startText.Substring(startCharIndex, Math.Max(0, endLineCharIndex - startCharIndex));
                // For several lines, the first line's tail, every full middle line and the last
                // line's head are joined with AppendLine, so breaks become the environment's
                // newline.
                StringBuilder result = new StringBuilder(128);
                result.AppendLine(startText.Substring(startCharIndex, startText.Length - startCharIndex));
                for(int i = startLineIndex + 1; i < endLineIndex; i++)
                    result.AppendLine(Document.Lines[i].Text);
                result.Append(endText.Substring(0, endLineCharIndex));
                return result.ToString();
            }
            /// <summary>
            /// Removal happens only when copying succeeded, so a failed copy leaves the text
            /// unchanged.
            /// </summary>
            public void Cut() {
                if(Copy())
                    RemoveSelectedChars();
            }
            /// <summary>
            /// Returns false whenever a password character is configured, so password text never
            /// reaches the clipboard; otherwise the result is whether the clipboard accepted the
            /// text.
            /// </summary>
            public bool Copy() {
                if(Controller.PasswordChar != '\0' || Controller.UseSystemPasswordChar) return false;

                string text = GetSelectedText();
                if(String.IsNullOrEmpty(text)) return false;
                return SafeClipboardWin.Instance.SetText(text);
            }
            /// <summary>
            /// Unicode text is preferred, then plain text; null when the clipboard has neither.
            /// </summary>
            protected virtual string GetClipboardTextData() {
                IPortableDataObject dataObject = SafeClipboardWin.Instance.GetDataObject();
                if(dataObject == null)
                    return null;
                if(dataObject.GetDataPresent(DataFormats.UnicodeText))
                    return dataObject.GetData(DataFormats.UnicodeText) as string;
                if(dataObject.GetDataPresent(DataFormats.Text))
                    return dataObject.GetData(DataFormats.Text) as string;
                return null;
            }
            public void ClipboardPaste() {
                string text = GetClipboardTextData();
                if(text != null)
                    Paste(text);
            }
            public void Paste(string value) {
                Insert(value);
            }
            /// <summary>
            /// The reversed flag is passed on to the caret state.
            /// </summary>
            public void SelectAll(bool reversed = false) {
                CaretState.SelectAll(reversed);
            }
            #endregion Clipboard

            internal virtual void Append(string text) {
                Document.Append(text);
            }
            /// <summary>
            /// Places the caret on screen from its line and character without scrolling; empty text
            /// at the text origin uses the start position.
            /// </summary>
            public void UpdateCaretPosition() {
                int lineIndex = CaretState.LineIndex;
                DocumentLine line = Document.Lines[lineIndex];
                Point pos = GetCPByChar(line, lineIndex, CaretState.CharIndex, CaretState.Trailing);
                if(pos.X == ViewInfo.TextBounds.X && pos.Y == ViewInfo.TextBounds.Y && String.IsNullOrEmpty(Controller.Text)) {
                    Controller.Caret.SetToStart();
                    return;
                }
                Controller.Caret.SetPosition(pos.X, pos.Y);
            }
            /// <summary>
            /// Sentinel point that no real mouse position uses; ResetMousePosition stores it and
            /// SetCharIndexByPosition ignores it.
            /// </summary>
            internal static readonly Point InvalidPoint = new Point(-1000, -1000);
            /// <summary>
            /// Moves the caret to the character under a point: line and index are set, the index is
            /// saved for later line moves, and the caret is placed and scrolled into view.
            /// </summary>
            public virtual void SetCharIndexByPosition(Point position, bool isMousePosition) {
                if(position == InvalidPoint)
                    return;
                int lineIndex,
                    charPosition;
                DocumentLine line;
                bool trailing;
                GetCharByPosition(position, isMousePosition, out line, out lineIndex, out charPosition, out trailing);
                CaretState.LineIndex = lineIndex;
                CaretState.SetCharIndex(charPosition, trailing);
                CaretState.SaveCharIndex();
                SetCaretPositionCore(line);
            }
            /// <summary>
            /// Converts a control point to a line and character. Unless text is far-aligned, X is
            /// made relative to the text's horizontal offset; Y without the scroll offset picks the
            /// line by its top.
            /// </summary>
            protected void GetCharByPosition(Point position, bool isMousePosition, out DocumentLine line, out int lineIndex, out int charPosition, out bool trailing) {
                int xPos = Controller.ActualTextPosition == StringAlignment.Far ? position.X : position.X - ViewInfo.TextXPos;
                Point pos = new Point(xPos, position.Y);
                TextEditControllerViewInfo viewInfo = Controller.ViewInfo;
                int yPos = position.Y - viewInfo.ScrollPosition.Y;

                line = Document.GetLineByTop(yPos, out lineIndex);
                int start = Document.Lines[0].Top + viewInfo.ScrollPosition.Y;
                int internalLeading = Controller.TextProvider.FontMetrics.InternalLeading;
                // Y is clamped between the first line's top, plus scroll and internal leading, and
                // the chosen line's bottom plus label padding, so points above or below the text
                // still hit a character.
                pos.Y = Math.Min(Document.GetLineBottom(lineIndex) + Controller.TopPadding, Math.Max(pos.Y, start + internalLeading));
                charPosition = GetCharIndexByPosition(line, lineIndex, pos, isMousePosition, out trailing);
            }
            internal int GetLineIndexByPosition(Point position) {
                int lineIndex, charPosition;
                DocumentLine line;
                bool trailing;
                GetCharByPosition(position, true, out line, out lineIndex, out charPosition, out trailing);
                return lineIndex;
            }
            internal char GetCharFromPosition(Point position) {
                if(Document.IsDirty)
                    Controller.CheckViewInfo();
                int lineIndex, charPosition;
                DocumentLine line;
                bool trailing;
                GetCharByPosition(position, true, out line, out lineIndex, out charPosition, out trailing);
                if(line == null) return '\0';
                if(trailing)
                    charPosition++;
                if(String.IsNullOrEmpty(line.Text))
                    return '\0';
                return line.Text[Math.Min(charPosition, line.Text.Length - 1)];
            }

            /// <summary>
            /// Flat index of the character under a point, or -1 without a line. Each earlier line
            /// adds its length plus 2: with lines of 5 and 3, index 1 on the second line gives 7 +
            /// 1 = 8.
            /// </summary>
            internal int GetCharIndexByPosition(Point position) {
                if(Document.IsDirty)
                    Controller.CheckViewInfo();
                int lineIndex, charPosition;
                DocumentLine line;
                bool trailing;
                GetCharByPosition(position, true, out line, out lineIndex, out charPosition, out trailing);
                if(line == null) return -1;
                if(trailing)
                    charPosition++;

                List<DocumentLine> lines = Document.Lines;
                int count = lines.Count;
                for(int i = 0; i < count; i++) {
                    DocumentLine l = lines[i];
                    if(l == line) break;
                    charPosition += l.Length + 2;
                }
                return charPosition;
            }
            internal int GetLineFromCharIndex(int charIndex, out int length) {
                if(Document.IsDirty)
                    Controller.CheckViewInfo();
                List<DocumentLine> lines = Document.Lines;
                int count = lines.Count;
                int charSum = 0;
                int lineIndex = 0;
                for(int i = 0; i < count; i++) {
                    DocumentLine l = lines[i];
                    int len = l.Length;
                    charSum += len + 2;
                    if(charSum > charIndex) {
                        length = len;
                        return lineIndex;
                    }
                    lineIndex++;
                }
                length = -1;
                return -1;
            }
            internal Point GetPositionFromCharIndex(int charIndex) {
                if(charIndex < 0)
                    return Point.Empty;
                List<DocumentLine> lines = Document.Lines;
                int count = lines.Count;
                int charSum = 0;
                int lineIndex = -1;
                DocumentLine line = null;
                bool result = false;
                for(int i = 0; i < count; i++) {
                    line = lines[i];
                    lineIndex = i;
                    int len = line.Length;
                    if(charSum + len >= charIndex) {
                        result = true;
                        break;
                    }
                    charSum += len + 2;
                }
                if(line == null || !result)
                    return Point.Empty;
                // Layout is made current only after the line is found, before its position is
                // measured.
                if(Document.IsDirty)
                    Controller.CheckViewInfo();
                return GetCPByChar(line, lineIndex, charIndex - charSum, false);
            }
            internal int GetFirstCharIndexFromLine(int lineIndex) {
                if(Document.IsDirty)
                    Controller.CheckViewInfo();
                List<DocumentLine> lines = Document.Lines;
                int count = lines.Count;
                int charSum = 0;
                DocumentLine line = null;
                for(int i = 0; i < count; i++) {
                    line = lines[i];
                    if(i == lineIndex)
                        return charSum;
                    int len = line.Length;
                    charSum += len + 2;
                }
                return -1;
            }
            /// <summary>
            /// The line's layout state is checked before measuring, so the measured point matches
            /// the current wrap and bidi data.
            /// </summary>
            internal Point GetCPByChar(DocumentLine line, int lineIndex, int charIndex, bool trailing) {
                ViewInfo.CheckLineState(line, lineIndex);
                using(System.Drawing.StringFormat format = new System.Drawing.StringFormat()) {
                    ViewInfo.ConfigureStringFormat(format);
                    return Controller.TextProvider.GetCPByChar(line, format, charIndex, trailing);
                }
            }
            /// <summary>
            /// An empty line always gives index 0 on the leading side; otherwise the point is moved
            /// into document coordinates by removing the scroll offset before the provider
            /// hit-tests it.
            /// </summary>
            private int GetCharIndexByPosition(DocumentLine line, int lineIndex, Point point, bool isMousePosition, out bool trailing) {
                if(String.IsNullOrEmpty(line.Text)) {
                    trailing = false;
                    return 0;
                }
                int charIndex;
                using(System.Drawing.StringFormat format = new System.Drawing.StringFormat()) {
                    ViewInfo.ConfigureStringFormat(format);
                    point.Y = point.Y - ViewInfo.ScrollPosition.Y;
                    ViewInfo.CheckLineState(line, lineIndex);
                    charIndex = Controller.TextProvider.GetCharIndexByPosition(line, format, point, isMousePosition, out trailing);
                }
                return charIndex;
            }
            /// <summary>
            /// Outputs start at -1 and false, and a point below the last line returns null with
            /// those values.
            /// </summary>
            public virtual Block CalcBlockHitTest(Document document, Point pos, out int lineIndex, out int index, out bool trailing) {
                lineIndex = -1;
                index = -1;
                trailing = false;
                DocumentLine line = document.GetLineByTop(pos.Y - ViewInfo.ScrollPosition.Y, out lineIndex);
                if(line == null) return null;
                using(System.Drawing.StringFormat format = new System.Drawing.StringFormat()) {
                    ViewInfo.ConfigureStringFormat(format);
                    ViewInfo.CheckLineState(line, lineIndex);
                    return Controller.TextProvider.CalcBlockHitTestCore(line, pos, format, true, false, out index, out trailing);
                }
            }
            /// <summary>
            /// Empty text with the caret at the very start uses the start position; otherwise the
            /// caret is placed by character and scrolled into view.
            /// </summary>
            public void SetCPbyChar() {
                DocumentLine line = Document.Lines[CaretState.LineIndex];
                if(CaretState.GetLeadingCharIndex() == 0 && CaretState.LineIndex == 0 && String.IsNullOrEmpty(Controller.Text)) {
                    Controller.Caret.SetToStart();
                    return;
                }
                SetCaretPositionCore(line);
            }
            /// <summary>
            /// Measures the caret's point, scrolls vertically then horizontally to bring it into
            /// view, and places the caret at the adjusted coordinates.
            /// </summary>
            protected void SetCaretPositionCore(DocumentLine source) {
                Point pos = GetCPByChar(source, CaretState.LineIndex, CaretState.CharIndex, CaretState.Trailing);
                int y = ScrollVertical(pos.Y);
                int x = ScrollHorizontal(pos.X);
                Controller.Caret.SetPosition(x, y);
            }
            /// <summary>
            /// Scrolls so the caret's row is visible and returns its on-screen Y. Above the top,
            /// the row is aligned with the top; below the bottom, the row's bottom is aligned with
            /// the bottom, or its top with alignTop.
            /// </summary>
            protected virtual int ScrollVertical(int y, bool alignTop = false) {
                DocumentLine line = Document.Lines[CaretState.LineIndex];
                int top = ViewInfo.TextAreaBounds.Top;
                if(y < top) {
                    int prevPosition = ViewInfo.TextYPos;
                    int scrollDif = y - top;
                    // With top 2, TextYPos 2 and caret Y -14, the difference is -16 and the new
                    // position is 2 + 16 - 2 = 16, and Y becomes 2.
                    int newPosition = prevPosition - scrollDif - top;
                    y = top;
                    ViewInfo.ScrollVertical(newPosition);
                } else if(y + line.FontHeight > ViewInfo.TextAreaBounds.Bottom) {
                    int prevPosition = ViewInfo.TextYPos;
                    int scrollDif = y;
                    if(!alignTop) {
                        scrollDif -= ViewInfo.TextAreaBounds.Bottom;
                        scrollDif += line.FontHeight;
                    }
                    int newPosition = prevPosition - scrollDif - top;
                    y = ViewInfo.TextAreaBounds.Bottom - line.FontHeight;
                    ViewInfo.ScrollVertical(newPosition);
                }
                // Bounds are updated even when no scrolling was needed.
                ViewInfo.UpdateBounds();
                return y;
            }
            /// <summary>
            /// Scrolls horizontally so the caret's X is inside the text area and returns the
            /// adjusted X; far-aligned and near-aligned text use separate offset formulas.
            /// </summary>
            int ScrollHorizontal(int x) {
                if(Controller.ActualTextPosition == StringAlignment.Far) {
                    if(x > ViewInfo.TextAreaBounds.Right) {
                        int dif = -ViewInfo.TextXPos + x + 1;
                        x = ViewInfo.TextAreaBounds.Right;
                        ViewInfo.Scroll(dif);
                    }
                    if(x < ViewInfo.TextAreaBounds.Left) {
                        int dif = -ViewInfo.TextXPos + x + ViewInfo.TextAreaBounds.Width;
                        x = ViewInfo.TextAreaBounds.Left;
                        ViewInfo.Scroll(dif);
                    }
                } else {
                    if(x > ViewInfo.TextAreaBounds.Right) {
                        int newTextXPos = ViewInfo.TextXPos - x + ViewInfo.TextAreaBounds.Width - ViewInfo.TextAreaBounds.Left;
                        x = ViewInfo.TextAreaBounds.Right + 1;
                        ViewInfo.Scroll(newTextXPos);
                    }
                    if(x < ViewInfo.TextAreaBounds.Left) {
                        int prevPosition = ViewInfo.TextXPos - ViewInfo.TextAreaBounds.Left;
                        int scrollDif = x - ViewInfo.TextAreaBounds.Left;
                        int newPosition = prevPosition - scrollDif;
                        x = ViewInfo.TextAreaBounds.Left - 1;
                        ViewInfo.Scroll(newPosition);
                    }
                }
                // The stored text offset is synced with the view's actual scroll position after
                // any scroll.
                ViewInfo.TextXPos = ViewInfo.ScrollPosition.X;
                ViewInfo.UpdateBounds();
                return x;
            }
            public bool RecalcLines(GraphicsCache cache) {
                return RecalcLines(cache, Controller.Document, Controller.TextProvider);
            }

            /// <summary>
            /// The document's DirectX mode follows the cache every time. A clean document returns
            /// false; otherwise the dirty flag is cleared before measuring, every line is measured,
            /// and true tells callers to recompute bounds and scroll bars.
            /// </summary>
            internal bool RecalcLines(GraphicsCache cache, Document document, UniscribeTextProvider provider) {
                document.IsDirectXMode = cache.UseDirectXPaint;
                if(!document.IsDirty) return false;
                document.IsDirty = false;
                int maxLineWidth = provider.Calculate(cache, document.Lines);
                document.Owner.ViewInfo.UpdateSelectionState = UpdateSelectionState.Default;
                document.MaxLineWidth = maxLineWidth;
                return true;
            }
            /// <summary>
            /// Marks one line dirty for the next layout and updates the maximum width through the
            /// controller's width hook, using a graphics cache from the view info.
            /// </summary>
            internal void RecalcLine(Document document, DocumentLine line) {
                Controller.ViewInfo.ProcessGraphicsCacheAction(cache => {
                    line.IsDirty = true;
                    document.Owner.ViewInfo.UpdateSelectionState = UpdateSelectionState.Default;
                    document.MaxLineWidth = Controller.GetDocumentMaxWidth(cache, document.MaxLineWidth);
                });
            }

            /// <summary>
            /// Direction chosen by the keyboard; null until the first switch, and IsRightToLeft on
            /// the controller then falls back to the control's setting.
            /// </summary>
            internal bool? IsRightToLeft;
            bool? allowUpdateRightToLeft;
            /// <summary>
            /// Looked up once per handler and cached; without right-to-left input languages
            /// installed, the direction never changes from the keyboard.
            /// </summary>
            public bool AllowUpdateRightToLeft {
                get {
                    if(allowUpdateRightToLeft == null) {
                        allowUpdateRightToLeft = InputLanguageExtension.HasRightToLeftInputLanguagesInstalled();
                    }
                    return allowUpdateRightToLeft.Value;
                }
            }
            internal bool LastLeftShiftPressed;
            /// <summary>
            /// A key-down with one specific key value arms a direction switch and any other
            /// key-down disarms it. The following key-up chooses left-to-right after the left Shift
            /// key and right-to-left otherwise, redrawing only when the direction changes.
            /// </summary>
            public void CheckTextDirection(Keys key, bool keyUp) {
                if(!AllowUpdateRightToLeft) return;
                if(keyUp) {
                    if(CanUpdateDirection) {
                        bool isRightToLeft = !LastLeftShiftPressed;
                        if(IsRightToLeft == null || IsRightToLeft.Value != isRightToLeft) {
                            IsRightToLeft = isRightToLeft;
                            Controller.Animator.ReleaseAnimationBitmaps();
                            Controller.Reset();
                            Controller.Invalidate();
                        }
                    }
                    CanUpdateDirection = false;
                } else {
                    if((int)key == 0x30010)
                        CanUpdateDirection = true;
                    else
                        CanUpdateDirection = false;
                }
            }
            bool CanUpdateDirection;
            /// <summary>
            /// Any selection is removed first, so typing replaces it; CR and LF insert a line
            /// break, Tab a tab, and anything else is inserted at the caret.
            /// </summary>
            internal virtual void ProcessChar(char ch) {
                RemoveSelectedChars();
                switch(ch) {
                    case '\r':
                    case '\n': ProcessCaretReturn(); break;
                    case '\t': ProcessTab(); break;
                    default:
                        Document.InsertChar(CaretState.LineIndex, 
                            CaretState.GetLeadingCharIndex(), 
                            ch, 
                            true);
                        break;
                }
            }
            /// <summary>
            /// Line breaks are only inserted in multiline editors that accept Enter.
            /// </summary>
            protected virtual void ProcessCaretReturn() {
                if(!Controller.Multiline || !Controller.AcceptsReturn)
                    return;
                Document.InsertLineBreak(CaretState.LineIndex, 
                    CaretState.GetLeadingCharIndex()
                );
            }
            /// <summary>
            /// Tabs are only inserted when AcceptsTab is on; multiline is not checked here.
            /// </summary>
            protected virtual void ProcessTab() {
                if(!Controller.AcceptsTab)
                    return;
                Document.InsertChar(CaretState.LineIndex,
                    CaretState.GetLeadingCharIndex(),
                    '\t',
                    true);
            }

            #region Selection
            /// <summary>
            /// Double-click selection. Unless Shift is held the old selection is dropped; the caret
            /// moves back to the word start unless it already sits at one, then selection extends
            /// to the next word.
            /// </summary>
            internal void SelectCurrentWord() {
                var state = Controller.Caret.State;
                int lineIndex = state.LineIndex;
                if(lineIndex < 0 || lineIndex >= Document.Lines.Count) return;
                var line = Document.Lines[lineIndex];
                int charIndex = Math.Min(state.GetLeadingCharIndex(), line.Text.Length - 1);
                if(charIndex < 0) return;
                char ch = line.Text[charIndex];
                if((Control.ModifierKeys & Keys.Shift) == 0)
                    state.ClearSelection();
                // The caret stays put only when it is on a word character whose previous character
                // is not one, and not on the trailing side.
                if(!IsWordChar(ch) || charIndex <= 0 || IsWordChar(line.Text[charIndex - 1]) || state.Trailing)
                    DecrementCharIndex(true);
                state.UnderSelection = true;
                IncrementCharIndex(true);
            }
            /// <summary>
            /// Normalizes the selection across lines, removes it and returns true. An empty range
            /// on one line just clears the selection and returns false; a reversed range on one
            /// line is swapped first.
            /// </summary>
            internal bool RemoveSelectedChars() {
                if(!CaretState.ContainsSelection) return false;
                int startLineIndex = Math.Min(CaretState.SelectionStartLine, CaretState.SelectionEndLine);
                int endLineIndex = Math.Max(CaretState.SelectionStartLine, CaretState.SelectionEndLine);
                int startCharIndex = GetSelectionStartCharIndex(startLineIndex);
                int endLineCharIndex = GetSelectionEndCharIndex(endLineIndex);
                if(startLineIndex == endLineIndex) {
                    if(startCharIndex == endLineCharIndex) {
                        CaretState.ClearSelection();
                        return false;
                    } else
                        if(startCharIndex > endLineCharIndex) {
                            int temp = startCharIndex;
                            startCharIndex = endLineCharIndex;
                            endLineCharIndex = temp;
                        }
                }
                CaretState.ClearSelection();
                Document.RemoveString(startLineIndex, startCharIndex, endLineIndex, endLineCharIndex, true);
                return true;
            }
            /// <summary>
            /// Returns where the selection ends on a line, handling negative lengths; a line
            /// without selection gives 0.
            /// </summary>
            internal int GetSelectionEndCharIndex(int lineInd) {
                var line = Document.Lines[lineInd];
                if(line.ContainsSelection) {
                    if(line.SelectionLength >= 0) return line.SelectionStart + line.SelectionLength;
                    else return line.SelectionStart;
                }
                return 0;
            }
            /// <summary>
            /// Returns where the selection starts on a line, handling negative lengths; a line
            /// without selection gives its length.
            /// </summary>
            internal int GetSelectionStartCharIndex(int lineInd) {
                var line = Document.Lines[lineInd];
                if(line.ContainsSelection) {
                    if(line.SelectionLength >= 0) return line.SelectionStart;
                    else return line.SelectionStart + line.SelectionLength;
                }
                return line.Length;
            }
            #endregion Selection
            #region Insertion
            /// <summary>
            /// Inserting replaces any selection.
            /// </summary>
            internal virtual void Insert(string text) {
                RemoveSelectedChars();
                InsertCore(text);
            }
            /// <summary>
            /// The text is parsed into a temporary document so its line breaks become separate
            /// lines, then committed as a zero-width change at the caret.
            /// </summary>
            protected void InsertCore(string text) {
                Document changes = new Document(Controller);
                changes.SetText(text, true, true);
                var charIndex = CaretState.GetLeadingCharIndex();


                Document.CommitChange(CaretState.LineIndex, charIndex, 
                    CaretState.LineIndex, charIndex, changes);
                // The caret line and index are clamped to the document after the commit, then the
                // control repaints synchronously.
                if(CaretState.LineIndex >= Document.LinesCount)
                    CaretState.LineIndex = Document.LinesCount - 1;
                DocumentLine line = Document.Lines[CaretState.LineIndex];
                if(line == null) return;
                int currentLen = line.Length;
                if(CaretState.GetLeadingCharIndex() > currentLen)
                    CaretState.CharIndex = currentLen;

                Controller.Redraw(true);
            }
            /// <summary>
            /// Removes one character before the caret for backspace or under it for delete.
            /// Backspace also takes the high half of a surrogate pair.
            /// </summary>
            private void Remove(int lineIndex, bool backspace) {
                int charIndex = CaretState.GetLeadingCharIndex();
                string text = Document.Lines[lineIndex].Text;
                int startCharIndex, endCharIndex;
                if(backspace) {
                    startCharIndex = Math.Max(0, charIndex - 1);
                    if(!String.IsNullOrEmpty(text)) {
                        var ch = text[Math.Min(startCharIndex, text.Length - 1)];
                        if(Char.IsLowSurrogate(ch))
                            startCharIndex--;
                    }
                    endCharIndex = charIndex;
                } else {
                    startCharIndex = Math.Max(0, charIndex);
                    endCharIndex = charIndex;
                    // Delete widens the range over a surrogate pair or a following combining mark:
                    // in "e" plus U+0301 with the caret at 0, the mark is found and both
                    // characters are removed.
                    if(!String.IsNullOrEmpty(text)) {
                        var ch = text[Math.Min(startCharIndex, text.Length - 1)];
                        if(Char.IsHighSurrogate(ch))
                            endCharIndex++;
                        var nextChar = text[Math.Min(startCharIndex + 1, text.Length - 1)];
                        var uniCategory = char.GetUnicodeCategory(nextChar);
                        switch(uniCategory) {
                            case UnicodeCategory.NonSpacingMark:
                            case UnicodeCategory.SpacingCombiningMark:
                            case UnicodeCategory.EnclosingMark:
                                endCharIndex++; break;
                        }
                        endCharIndex++;
                    }
                }
                Document.RemoveString(lineIndex, startCharIndex, lineIndex, endCharIndex, backspace);
            }
            #endregion Insertion
        }
        #endregion TextInputHandler
    }

    namespace Utils {
        #region Chars
        /// <summary>
        /// A small set of characters checked by OnKeyPress before inserting typed input.
        /// </summary>
        public class Chars {
#pragma warning disable 0414
            /// <summary>
            /// Builds a new instance around the control-code array on every access.
            /// </summary>
            public static Chars Excluded { get { return new Chars(XtraEditors.Controls.KeysUtils.ControlCodeChars); } }

            Char[] chars;
            Chars(Char[] chars) : base() { 
                this.chars= chars;
            }
            /// <summary>
            /// Linear search of the wrapped array.
            /// </summary>
            public bool Contains(char character) { return Array.IndexOf(chars, character) >= 0; }
        }
        #endregion Chars
    }
}
