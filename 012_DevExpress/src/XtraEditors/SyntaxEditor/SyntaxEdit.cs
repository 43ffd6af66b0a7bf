/*
 * A memo editor that adds syntax highlighting, find and replace, autocomplete, key and mouse
 * handlers and scroll-bar annotations on top of MemoEdit. When the edit value changes, the
 * highlighter reprocesses the whole Text on a captured UI task scheduler. When the highlighter
 * reports it has updated, ResetDocument marks every line dirty and repaints. While lines are
 * painted, Properties_CustomHighlightText layers syntax captures, hot-track, cursor, error, search
 * and folding highlights onto each line. Find builds a table of matches keyed by line, and
 * FindNext, FindPrevious and Replace move a shared cursor over it until DisposeFindResources
 * clears it. SyntaxScrollAnnotationInfo gives a sort order for annotation entries.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Threading.Tasks;
using System.Windows.Forms;
using DevExpress.Data.Helpers;
using DevExpress.Drawing;
using DevExpress.LookAndFeel;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Controls;
using DevExpress.Utils.Design;
using DevExpress.Utils.Serializing;
using DevExpress.XtraEditors.Annotations;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.SyntaxEditor;
using DevExpress.XtraEditors.TextEditController.InputHandler;
using DevExpress.XtraEditors.ViewInfo;

namespace DevExpress.XtraEditors.SyntaxEditor {
    /// <summary>
    /// The autocomplete, syntax and folding handlers default to shared Null instances rather than
    /// null, so input and paint code can call them without null checks.
    /// </summary>
    [ToolboxItem(false)]
    public class SyntaxEdit : MemoEdit, IScrollBarAnnotationsOwner<ScrollAnnotationKind>, IScrollBarOwner {
        /// <summary>
        /// Created in the constructor through the virtual CreateAnnotationManager; it rebuilds one
        /// annotation kind at a time through Reset.
        /// </summary>
        SyntaxEditScrollAnnotationManager annotationManager;
        /// <summary>
        /// This key and the next two index the Events list for CustomDrawScroll,
        /// ScrollAnnotationsStyle and CustomScrollAnnotation.
        /// </summary>
        static readonly object customDrawScroll = new object();
        static readonly object scrollAnnotationStyle = new object();
        static readonly object customScrollAnnotation = new object();
        /// <summary>
        /// The control owns this highlighter: OnHighlighterChanged disposes the instance it
        /// replaces.
        /// </summary>
        SyntaxHighlighterBase highlighter;
        /// <summary>
        /// Captured on first use by EnsureUITaskScheduler and then reused for every highlight pass.
        /// </summary>
        System.Threading.Tasks.TaskScheduler uiScheduler;
        /// <summary>
        /// Kept even while folding is off; the FoldingManager getter only exposes it when
        /// AllowCodeFolding is True.
        /// </summary>
        SyntaxFoldingManagerBase foldingManager = NullFoldingManager.Default;
        [DefaultValue(true)]
        public bool KeepIndentOnBreak { get; set; } = true;
        AutocompleteHandlerBase autocompleteHandler = NullAutocompleteHandler.Default;
        SyntaxHandler syntaxHandler = NullSyntaxHandler.Default;
        SyntaxEditPanelHandler panelHandler;
        /// <summary>
        /// -1 means no hot-tracked position; hot-track highlighting is drawn only for values of 0
        /// or more.
        /// </summary>
        int hotTrackPosition = -1;
        /// <summary>
        /// These three setters only store the value; nothing is redrawn when they change.
        /// </summary>
        DefaultBoolean showLineNumbers = DefaultBoolean.Default;
        DefaultBoolean showIndentGuides = DefaultBoolean.Default;
        DefaultBoolean allowCodeFolding = DefaultBoolean.Default;
        /// <summary>
        /// The three handlers subscribed here are the same three that Dispose unsubscribes.
        /// </summary>
        public SyntaxEdit() {
            annotationManager = CreateAnnotationManager();
            Properties.ScrollAnnotationsOptions.Changed += ScrollAnnotationsOptions_Changed;
            Properties.CustomHighlightText += Properties_CustomHighlightText;
            LookAndFeel.StyleChanged += LookAndFeel_StyleChanged;
        }
        /// <summary>
        /// Setting Highlighter and AutocompleteHandler to null goes through their setters. The old
        /// highlighter is therefore unsubscribed and disposed, and the old autocomplete handler is
        /// cancelled and replaced by the null handler.
        /// </summary>
        protected override void Dispose(bool disposing) {
            base.Dispose(disposing);
            if(disposing) {
                Properties.ScrollAnnotationsOptions.Changed -= ScrollAnnotationsOptions_Changed;
                Properties.CustomHighlightText -= Properties_CustomHighlightText;
                LookAndFeel.StyleChanged -= LookAndFeel_StyleChanged;
                Highlighter = null;
                AutocompleteHandler = null;
            }
        }
        /// <summary>
        /// A style change makes the highlighter refresh its colors, marks every line dirty and
        /// starts a new highlight pass, so both cached line paints and capture colors follow the
        /// new skin.
        /// </summary>
        void LookAndFeel_StyleChanged(object sender, EventArgs e) {
            Highlighter?.UpdateColors(LookAndFeel);
            ResetDocument();
            StartHighlightUpdate();
        }
        protected override TextEdit.AdvTextEditWorkingStrategy CreateAdvancedStrategy() {
            return new SyntaxEditWorkingStrategy(this);
        }
        /// <summary>
        /// On focus, the strategy forwards the event to the controller and returns true when an
        /// inner editor is available. Otherwise it only sets the controller's focused state and
        /// returns false.
        /// </summary>
        class SyntaxEditWorkingStrategy : TextEdit.AdvTextEditWorkingStrategy {
            public SyntaxEditWorkingStrategy(TextEdit edit) : base(edit) { }
            public override bool OnGotFocus(System.EventArgs e) {
                if(IsInnerEditorAvailable) {
                    this.Controller.OnGotFocus(e);
                    return true;
                }
                Controller?.SetFocusedState();
                return false;
            }
        }
        internal SyntaxEditScrollAnnotationManager AnnotationManager { get { return annotationManager; } }
        /// <summary>
        /// Each option name is mapped to the annotation kind it controls, and only that kind is
        /// rebuilt. Names not listed are ignored, so a new option needs a new case here.
        /// </summary>
        void ScrollAnnotationsOptions_Changed(object sender, BaseOptionChangedEventArgs e) {
            switch(e.Name) {
                case "ShowSearchResults":
                    annotationManager.Reset(ScrollAnnotationKind.SearchResult);
                    break;
                case "ShowCustomAnnotations":
                    annotationManager.Reset(ScrollAnnotationKind.CustomAnnotation);
                    break;
                case "ShowFocusedRow":
                    annotationManager.Reset(ScrollAnnotationKind.FocusedRow);
                    break;
                case "ShowErrors":
                    annotationManager.Reset(ScrollAnnotationKind.ErrorFound);
                    break;
            }
        }
        /// <summary>
        /// The as-cast yields null if the repository item is of another type;
        /// CreateRepositoryItemCore always supplies a RepositoryItemSyntaxEdit.
        /// </summary>
        [Description("")]
        [DXCategory("Properties")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [SmartTagSearchNestedProperties]
        public new RepositoryItemSyntaxEdit Properties { get { return base.Properties as RepositoryItemSyntaxEdit; } }
        protected virtual SyntaxEditScrollAnnotationManager CreateAnnotationManager() {
            return new SyntaxEditScrollAnnotationManager(this);
        }
        /// <summary>
        /// Does the same work as LookAndFeel_StyleChanged after the base handling, so either
        /// notification path refreshes highlight colors.
        /// </summary>
        protected override void OnLookAndFeelChanged(object sender, EventArgs e) {
            base.OnLookAndFeelChanged(sender, e);
            this.Highlighter?.UpdateColors(LookAndFeel);
            ResetDocument();
            StartHighlightUpdate();
        }
        protected internal new SyntaxEditViewInfo ViewInfo { get { return base.ViewInfo as SyntaxEditViewInfo; } }
        protected internal override bool AdvancedMode { get { return true; } }
        /// <summary>
        /// This is a hard cast; it relies on CreateEditControllerInstance returning a
        /// SyntaxEditController.
        /// </summary>
        internal new SyntaxEditController EditController { get { return (SyntaxEditController)base.EditController; } }
        protected override TextEditController.TextEditController CreateEditControllerInstance() {
            return new SyntaxEditController(this);
        }
        protected override RepositoryItem CreateRepositoryItemCore() {
            return new RepositoryItemSyntaxEdit();
        }
        /// <summary>
        /// Captures the Windows Forms UI scheduler once. Later calls return the cached instance, so
        /// highlighter continuations run on the same scheduler.
        /// </summary>
        protected internal System.Threading.Tasks.TaskScheduler EnsureUITaskScheduler() {
            uiScheduler = uiScheduler ?? SyncHelper.CaptureUITaskScheduler<WindowsFormsSynchronizationContext>(false);
            return uiScheduler;
        }
        /// <summary>
        /// Software rendering through PaintHelper is turned off when the controller's DirectX
        /// provider is enabled.
        /// </summary>
        protected override void OnHandleCreated(EventArgs e) {
            base.OnHandleCreated(e);
            EnsureUITaskScheduler();
            PaintHelper.AllowRender = EditController != null && !EditController.DirectXProvider.Enabled;
        }
        [DefaultValue(null)]
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public SyntaxHighlighterBase Highlighter {
            get { return highlighter; }
            set {
                if(highlighter == value) return;
                SyntaxHighlighterBase prev = highlighter;
                highlighter = value;
                OnHighlighterChanged(prev, highlighter);
            }
        }
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        internal SyntaxFoldingManagerBase FoldingManager {
            // Folding counts as on only when AllowCodeFolding is exactly True; Default and False
            // both yield the null manager. The setter stores null as the null manager.
            get { return AllowCodeFolding != DefaultBoolean.True ? NullFoldingManager.Default : foldingManager; }
            set {
                if(value == null) value = NullFoldingManager.Default;
                if(foldingManager == value) return;
                foldingManager = value;
            }
        }
        /// <summary>
        /// The old highlighter is unsubscribed before it is disposed, so it cannot raise Updated
        /// into this control afterwards. The new one gets colors for the current look and feel, and
        /// a full redraw and highlight pass follow unless the control is disposing.
        /// </summary>
        protected virtual void OnHighlighterChanged(SyntaxHighlighterBase prevInstance, SyntaxHighlighterBase newInstance) {
            if(prevInstance != null) {
                prevInstance.Updated -= Highlighter_Updated;
                prevInstance.Dispose();
            }
            if(newInstance != null) {
                newInstance.Updated += Highlighter_Updated;
                newInstance.UpdateColors(LookAndFeel);
            }
            if(!IsDisposing) {
                ResetDocument();
                StartHighlightUpdate();
            }
        }
        /// <summary>
        /// Only marks lines dirty and repaints; the new captures are read during painting in
        /// Properties_CustomHighlightText.
        /// </summary>
        void Highlighter_Updated(object sender, EventArgs e) {
            ResetDocument();
        }
        /// <summary>
        /// Every change of the edit value reprocesses the whole Text, not only the edited line.
        /// </summary>
        protected override void OnEditValueChanged() {
            base.OnEditValueChanged();
            StartHighlightUpdate();
        }
        internal void StartHighlightUpdate() {
            Highlighter?.StartUpdate(Text, EnsureUITaskScheduler());
        }
        /// <summary>
        /// Marking every line dirty makes the next paint run CustomHighlightText again for each
        /// line, so the cost grows with the line count.
        /// </summary>
        internal void ResetDocument() {
            for(int i = 0; i < EditController.Document.Lines.Count; i++) {
                EditController.Document.Lines[i].IsDirty = true;
            }
            Invalidate();
        }
        /// <summary>
        /// Runs once per painted line. Highlights are applied in a fixed order: syntax captures,
        /// hot-track, cursor, errors, all search matches, the current match, then collapsed-line
        /// marks.
        /// </summary>
        void Properties_CustomHighlightText(object sender, TextEditCustomHighlightTextEventArgs e) {
            if(Highlighter == null) 
                return;
            // Highlight holds the current result. Captures are looked up by line index, and lines
            // with no entry get no syntax coloring.
            if(Highlighter.Highlight != null) {
                var captures = highlighter.Highlight.Captures;
                CaptureLine captureLine;
                if(captures.TryGetValue(e.LineIndex, out captureLine)) {
                    for(int i = 0; i < captureLine.Captures.Count; i++) {
                        var cap = captureLine.Captures[i];
                        // Tagged captures use the builder callback so the range carries its Tag as
                        // well as its color; untagged ones only set a fore color.
                        if(cap.Tag != null) {
                            e.HighlightRange(cap.StartIndex, cap.Length, b => {
                                b.ForeColor = cap.ForeColor;
                                b.Tag = cap.Tag;
                            });
                        } else {
                            e.HighlightRange(cap.StartIndex, cap.Length, cap.ForeColor);
                        }
                    }
                }
                if(HotTrackPosition >= 0) {
                    Highlighter.HighlightHotTrack(e, HotTrackPosition);
                }
                Highlighter.HighlightCursor(e, EditController.Caret.State);
            } else if(Highlighter.HighlightPrev != null) {
                var captures = highlighter.HighlightPrev.Captures;
                CaptureLine captureLine;
                if(captures.TryGetValue(e.LineIndex, out captureLine)) {
                    bool processed = false;
                    for(int i = 0; i < captureLine.Captures.Count; i++) {
                        var cap = captureLine.Captures[i];
                        if(cap.LineLength == e.Text.Length) {
                            e.HighlightRange(cap.StartIndex, cap.Length, cap.ForeColor);
                        } else if(!processed) {
                            var input = Highlighter.CreateLineHighlightUpdateInput(e);
                            var newCaptures = Highlighter.Process(input).Captures;
                            // The single-line pass returns its captures under line key 0, not
                            // under the document line index.
                            newCaptures.TryGetValue(0, out CaptureLine c);
                            if(c != null) {
                                for(int j = 0; j < c.Captures.Count; j++) {
                                    var newCap = c.Captures[j];
                                    e.HighlightRange(newCap.StartIndex, newCap.Length, newCap.ForeColor);
                                }
                            }
                            processed = true;
                        }
                    }
                }
            }
            Highlighter.HighlightErrors(e);
            // Every match on this line gets the skin's search appearance colors.
            if(SearchTable != null && SearchTable.TryGetValue(e.LineIndex, out List<SearchRange> ranges)) {
                var searchAppr = LookAndFeelHelper.GetHighlightSearchAppearance(ViewInfo.LookAndFeel, false);
                for(int i = 0; i < ranges.Count; i++) {
                    SearchRange range = ranges[i];
                    e.HighlightRange(range.Start, range.Length, searchAppr.ForeColor, searchAppr.BackColor);
                }
            }
            // The current match is drawn again with the Question fill color as its background, so
            // it stands out from the other matches on its line.
            if(searchCurrentRange != null && e.LineIndex == searchCurrentLineIndex) {
                var searchAppr = LookAndFeelHelper.GetHighlightSearchAppearance(ViewInfo.LookAndFeel, false);
                var foreColor = searchAppr.ForeColor;
                var backColor = DXSkinColors.FillColors.Question;
                e.HighlightRange(searchCurrentRange.Start, searchCurrentRange.Length, foreColor, backColor);
            }
            Highlighter.HighlightCollapsedLine(e);
        }
        protected internal virtual bool IsMaskBoxUpdateInternal { get { return IsMaskBoxUpdate; } }
        [DefaultValue(null)]
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        internal AutocompleteHandlerBase AutocompleteHandler {
            get { return autocompleteHandler; }
            set {
                if(value == null) value = NullAutocompleteHandler.Default;
                if(autocompleteHandler == value) return;
                AutocompleteHandlerBase prev = autocompleteHandler;
                autocompleteHandler = value;
                OnAutocompleteHandlerChanged(prev, autocompleteHandler);
            }
        }
        /// <summary>
        /// Only the outgoing handler is acted on; the incoming one gets no setup here.
        /// </summary>
        void OnAutocompleteHandlerChanged(AutocompleteHandlerBase prevInstance, AutocompleteHandlerBase newInstance) {
            if(prevInstance != null) prevInstance.Cancel();
        }
        [DefaultValue(null)]
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        internal CommentHandler CommentHandler { get; set; }
        [DefaultValue(null)]
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        internal SyntaxHandler SyntaxHandler {
            get { return syntaxHandler; }
            set {
                if(value == null) value = NullSyntaxHandler.Default;
                if(value == syntaxHandler) return;
                syntaxHandler = value;
            }
        }
        /// <summary>
        /// Created lazily on first access, so input events can call it without a null check.
        /// </summary>
        internal SyntaxEditPanelHandler PanelHandler {
            get {
                if(panelHandler == null)
                    panelHandler = new SyntaxEditPanelHandler(this);
                return panelHandler;
            }
        }
        /// <summary>
        /// When the autocomplete handler's BeforeKeyDown returns true, the key is consumed: base
        /// handling and every later handler are skipped. Otherwise the order is base, autocomplete,
        /// syntax, panel, then a navigation redraw.
        /// </summary>
        protected override void OnKeyDown(KeyEventArgs e) {
            if(AutocompleteHandler.BeforeKeyDown(e)) return;
            base.OnKeyDown(e);
            AutocompleteHandler.AfterKeyDown(e);
            SyntaxHandler.OnKeyDown(e);
            PanelHandler.OnKeyDown(e);
            UpdateNavigationHighlight(e.KeyCode);
        }
        /// <summary>
        /// Uses the same swallow-or-continue pattern as OnKeyDown, with only the autocomplete
        /// handler around the base call.
        /// </summary>
        protected override void OnKeyPress(KeyPressEventArgs e) {
            if(AutocompleteHandler.BeforeKeyPress(e)) return;
            base.OnKeyPress(e);
            AutocompleteHandler.AfterKeyPress(e);
        }
        protected override void OnKeyUp(KeyEventArgs e) {
            base.OnKeyUp(e);
            SyntaxHandler.OnKeyUp(e);
            PanelHandler.OnKeyUp(e);
        }
        /// <summary>
        /// The autocomplete handler sees every click first. When the panel handler returns true,
        /// the click is consumed before base and syntax handling.
        /// </summary>
        protected override void OnMouseDown(MouseEventArgs e) {
            AutocompleteHandler.OnMouseDown(e);
            if(PanelHandler.OnMouseDown(e)) return;
            base.OnMouseDown(e);
            SyntaxHandler.OnMouseDown(e);
        }
        protected override void OnMouseMove(MouseEventArgs e) {
            base.OnMouseMove(e);
            SyntaxHandler.OnMouseMove(e);
            PanelHandler.OnMouseMove(e);
        }
        protected override void OnMouseLeave(EventArgs e) {
            base.OnMouseLeave(e);
            PanelHandler.OnMouseLeave(e);
        }
        /// <summary>
        /// Left, Right, Home and End redraw every line when a highlighter is set. That refreshes
        /// highlights that depend on the caret, such as HighlightCursor.
        /// </summary>
        void UpdateNavigationHighlight(Keys keyCode) {
            if(Highlighter != null && IsNavigationKey(keyCode)) ResetDocument();
        }
        /// <summary>
        /// Passes Left only as a key that IsNavigationKey accepts, which forces the same redraw
        /// from non-key callers.
        /// </summary>
        internal void UpdateNavigationHighlight() {
            UpdateNavigationHighlight(Keys.Left);
        }
        bool IsNavigationKey(Keys k) {
            switch(k) {
                case Keys.Left:
                case Keys.Right:
                case Keys.Home:
                case Keys.End:
                    return true;
            }
            return false;
        }
        /// <summary>
        /// A changed position redraws through UpdateNavigationHighlight so that the hot-track
        /// highlight moves.
        /// </summary>
        internal int HotTrackPosition {
            get { return hotTrackPosition; }
            set {
                if(hotTrackPosition == value) return;
                hotTrackPosition = value;
                UpdateNavigationHighlight();
            }
        }
        internal void SetCaretPosition(int position, bool scrollTo) {
            var lines = StringHelper.SplitToLines(Text);
            int li = StringHelper.LineFromPos(lines, position);
            int ci = position - lines[li].StartIndex;
            EditController.Caret.State.UnderSelection = false;
            EditController.Caret.State.LineIndex = li;
            EditController.Caret.State.CharIndex = ci;
            UpdateNavigationHighlight();
            if(scrollTo) {
                var handler = EditController.InputHandler as SyntaxEditInputHandler;
                var prevAlign = handler.ScrollToCaretForcedAlign;
                try {
                    handler.ScrollToCaretForcedAlign = SyntaxEditInputHandler.ScrollToCaretAlign.Top;
                    EditController.ScrollViewToCaret();
                } finally {
                    handler.ScrollToCaretForcedAlign = prevAlign;
                }
            }
        }
        /// <summary>
        /// Redraws on focus loss so that highlights tied to the caret are repainted.
        /// </summary>
        protected override void OnLostFocus(EventArgs e) {
            base.OnLostFocus(e);
            UpdateNavigationHighlight();
        }
        public void Redo() {
            EditController.Redo();
        }
        /// <summary>
        /// Maps line indexes to match ranges and supports lookups between key position and line. It
        /// is null when no search is active.
        /// </summary>
        SyntaxEditSearchTable SearchTable { get; set; }
        [Description("")]
        [DefaultValue(DefaultBoolean.Default)]
        [XtraSerializableProperty()]
        public DefaultBoolean ShowLineNumbers {
            get { return showLineNumbers; }
            set {
                if(showLineNumbers == value) return;
                showLineNumbers = value;
            }
        }
        [Description("")]
        [DefaultValue(DefaultBoolean.Default)]
        [XtraSerializableProperty()]
        public DefaultBoolean ShowIndentGuides {
            get { return showIndentGuides; }
            set {
                if(showIndentGuides == value) return;
                showIndentGuides = value;
            }
        }
        [Description("")]
        [DefaultValue(DefaultBoolean.Default)]
        [XtraSerializableProperty()]
        public DefaultBoolean AllowCodeFolding {
            get { return allowCodeFolding; }
            set {
                if(allowCodeFolding == value) return;
                allowCodeFolding = value;
            }
        }
        /// <summary>
        /// A line counts only if it has at least one range longer than zero. A missing entry, a
        /// null list or only empty ranges give false.
        /// </summary>
        bool SearchContains(int lineIndex) {
            if(SearchTable == null) return false;
            if(SearchTable.TryGetValue(lineIndex, out List<SearchRange> ranges)) {
                if(ranges == null) return false;
                int validRangesCount = 0;
                for(int i = 0; i < ranges.Count; i++) {
                    if(ranges[i].Length > 0) validRangesCount++;
                }
                return validRangesCount > 0;
            }
            return false;
        }
        /// <summary>
        /// Repeats the last search with the last case setting. FindCore also clears the
        /// current-match state, so this resets navigation.
        /// </summary>
        internal void UpdateSearch() {
            if(string.IsNullOrEmpty(searchSubstring))
                return;
            FindCore(searchSubstring, ignoreCase);
        }
        /// <summary>
        /// Stored by Find so that UpdateSearch can repeat the search with the same case setting.
        /// </summary>
        bool ignoreCase = true;
        public void Find(string substring, bool ignoreCase = true) {
            this.ignoreCase = ignoreCase;
            FindCore(substring, ignoreCase);
            int lineIndex = EditController.Caret.State.LineIndex;
            if(SearchTable != null && SearchTable.Count > 0) {
                searchCurrentRangeIndex = 0;
                if(SearchTable.TryGetValue(lineIndex, out List<SearchRange> ranges)) {
                    searchTableIndex = SearchTable.GetIndexByKey(lineIndex);
                    searchCurrentRange = ranges[0];
                    searchCurrentLineIndex = lineIndex;
                    searchCurrentRangesCount = ranges.Count;
                    EditController.ScrollViewToCaret();
                } else {
                    int firstLine = SearchTable.GetKeyByIndex(0);
                    var ranges2 = SearchTable[firstLine];
                    if(ranges2 != null) {
                        searchTableIndex = 0;
                        searchCurrentRange = ranges2[searchCurrentRangeIndex];
                        searchCurrentLineIndex = firstLine;
                        searchCurrentRangesCount = ranges2.Count;
                        EditController.Caret.State.LineIndex = firstLine;
                        EditController.ScrollViewToCaret();
                    }
                }
            }
            ResetDocument();
        }
        /// <summary>
        /// Clears the previous search state before building a new table over the whole document,
        /// then updates the scroll-bar search filter.
        /// </summary>
        void FindCore(string substring, bool ignoreCase) {
            DisposeFindResources();
            searchSubstring = substring;
            SearchTable = ((SyntaxDocument)EditController.Document).FindAll(substring, ignoreCase);
            AnnotationManager.OnApplyFindFilter(substring);
        }
        /// <summary>
        /// The cursor state for find and replace. searchCurrentLineIndex is a document line and a
        /// table key. searchCurrentRangeIndex is the position within that line's ranges, and
        /// searchCurrentRangesCount is that line's range count.
        /// </summary>
        string searchSubstring;
        /// <summary>
        /// The replacement text parsed into a Document, rebuilt by Replace only when the
        /// replacement string changes.
        /// </summary>
        TextEditController.InputHandler.Document replaceDocument;
        string replaceSubstring;
        SearchRange searchCurrentRange;
        int searchCurrentLineIndex, searchCurrentRangeIndex, searchCurrentRangesCount;
        /// <summary>
        /// Replaces every range in the table from the last search. The substring argument is only
        /// checked for being non-empty. Afterwards the search state is cleared, so navigation needs
        /// a new Find.
        /// </summary>
        public void ReplaceAll(string substring, string replace) {
            if(SearchTable == null) return;
            if(string.IsNullOrEmpty(substring)) return;
            ((SyntaxDocument)EditController.Document).ReplaceAll(SearchTable, replace);
            EditController.OnDocumentTextChanged();
            ResetDocument();
            DisposeFindResources();
            AnnotationManager.Reset(ScrollAnnotationKind.SearchResult);
        }
        /// <summary>
        /// Resets the search cursor and table. searchTableIndex, replaceSubstring and ignoreCase
        /// are left as they are.
        /// </summary>
        void DisposeFindResources() {
            replaceDocument = null;
            searchCurrentRange = null;
            searchSubstring = null;
            searchCurrentLineIndex = 0;
            searchCurrentRangeIndex = 0;
            searchCurrentRangesCount = 0;
            SearchTable = null;
        }
        /// <summary>
        /// Replaces the current match and moves to the next one: first the next range on the same
        /// line, then the first range of the next table line. Past the last line the search state
        /// is cleared, so replacing does not wrap, unlike FindNext. For example, on a line with 3
        /// matches, index 2 becomes 3 and so moves to the next line.
        /// </summary>
        public void Replace(string replace) {
            if(SearchTable == null) return;
            if(replaceDocument == null || !string.Equals(replaceSubstring, replace)) {
                replaceSubstring = replace;
                replaceDocument = new TextEditController.InputHandler.Document(EditController);
                replaceDocument.SetText(replace, true, false);
            }
            var searchTable = SearchTable[searchCurrentLineIndex];
            ((SyntaxDocument)EditController.Document).ReplaceRange(searchCurrentLineIndex, searchTable, searchCurrentRangeIndex, replaceDocument);
            AnnotationManager.Reset(ScrollAnnotationKind.SearchResult);
            EditController.OnDocumentTextChanged();
            if(++searchCurrentRangeIndex >= searchCurrentRangesCount) {
                searchTableIndex++;
                if(searchTableIndex >= SearchTable.Count) {
                    DisposeFindResources();
                    return;
                } else {
                    searchCurrentLineIndex = SearchTable.GetKeyByIndex(searchTableIndex);
                    searchCurrentRangesCount = SearchTable[searchCurrentLineIndex].Count;
                    searchCurrentRangeIndex = 0;
                }
            }
            UpdateCurrentFindState();
        }
        /// <summary>
        /// Places the caret at the start of the match for range index 0 and at its end for any
        /// later index, because Math.Min gives 0 or 1. For example, Start 4, Length 3 and index 2
        /// put the caret at column 7.
        /// </summary>
        void UpdateCurrentFindState() {
            searchCurrentRange = SearchTable[searchCurrentLineIndex][searchCurrentRangeIndex];
            ResetDocument();
            EditController.Caret.State.CharIndex = searchCurrentRange.Start + Math.Min(searchCurrentRangeIndex, 1) * searchCurrentRange.Length;
            EditController.Caret.State.LineIndex = searchCurrentLineIndex;
            EditController.ScrollViewToCaret();
        }
        public void FindNext() {
            if(SearchTable == null) return;
            if(SearchTable.Count == 0) return;
            if(++searchCurrentRangeIndex >= searchCurrentRangesCount) {
                searchTableIndex++;
                if(searchTableIndex >= SearchTable.Count) {
                    int firstIndex = 0;
                    int firstLine = SearchTable.GetKeyByIndex(firstIndex);
                    searchCurrentLineIndex = firstLine;
                    searchTableIndex = firstIndex;
                } else {
                    searchCurrentLineIndex = SearchTable.GetKeyByIndex(searchTableIndex);
                }
                searchCurrentRangesCount = SearchTable[searchCurrentLineIndex].Count;
                searchCurrentRangeIndex = 0;
            }
            UpdateCurrentFindState();
        }
        /// <summary>
        /// A position among the table's keys, not a line number. It is -1 until a Find or a
        /// navigation call sets it.
        /// </summary>
        int searchTableIndex = -1;
        /// <summary>
        /// Mirrors FindNext backwards. Before the first line it wraps to the last line and selects
        /// that line's last range, so the search cycles in both directions.
        /// </summary>
        public void FindPrevious() {
            if(SearchTable == null) return;
            if(SearchTable.Count == 0) return;
            if(--searchCurrentRangeIndex < 0) {
                searchTableIndex--;
                if(searchTableIndex < 0) {
                    int lastIndex = SearchTable.Count - 1;
                    int lastLine = SearchTable.GetKeyByIndex(lastIndex);
                    searchCurrentLineIndex = lastLine;
                    searchTableIndex = lastIndex;
                } else {
                    searchCurrentLineIndex = SearchTable.GetKeyByIndex(searchTableIndex);
                }
                searchCurrentRangesCount = SearchTable[searchCurrentLineIndex].Count;
                searchCurrentRangeIndex = searchCurrentRangesCount - 1;
            }
            UpdateCurrentFindState();
        }
        /// <summary>
        /// Returns null when nobody subscribes, so the caller can keep its own color and alignment.
        /// Otherwise it returns the args the handlers received.
        /// </summary>
        BaseScrollAnnotationsStyleEventArgs IScrollBarAnnotationsOwner<ScrollAnnotationKind>.OnScrollAnnotationStyle(ScrollAnnotationKind type, Color color, Alignment alignment) {
            SyntaxScrollAnnotationsStyleEventArgs arg = null;
            EventHandler<SyntaxScrollAnnotationsStyleEventArgs> ev = (EventHandler<SyntaxScrollAnnotationsStyleEventArgs>)Events[scrollAnnotationStyle];
            if(ev != null) ev(this, arg = new SyntaxScrollAnnotationsStyleEventArgs(type, color, alignment));
            return arg;
        }
        void IScrollBarOwner.OnCustomDrawScrollBar(ScrollBarCustomDrawEventArgs e) {
            EventHandler<ScrollBarCustomDrawEventArgs> ev = (EventHandler<ScrollBarCustomDrawEventArgs>)Events[customDrawScroll];
            if(ev != null) ev(this, e);
        }
        /// <summary>
        /// Handlers fill the passed args with custom annotations; nothing is done when there are no
        /// subscribers.
        /// </summary>
        protected internal virtual void RaiseGetCustomAnnotations(GridCustomScrollAnnotationsEventArgs e) {
            EventHandler<GridCustomScrollAnnotationsEventArgs> ev = (EventHandler<GridCustomScrollAnnotationsEventArgs>)Events[customScrollAnnotation];
            if(ev != null) ev(this, e);
        }
        /// <summary>
        /// These events are stored under this class's own keys. The new modifier hides the base
        /// events of the same name, so the raise methods here only reach subscribers added through
        /// these accessors.
        /// </summary>
        [
        Description(""),
        DXCategory("Events"),
        ]
        public new event EventHandler<GridCustomScrollAnnotationsEventArgs> CustomScrollAnnotation {
            add { this.Events.AddHandler(customScrollAnnotation, value); }
            remove { this.Events.RemoveHandler(customScrollAnnotation, value); }
        }
        [
        Description(""),
        DXCategory("Events"),
        ]
        public event EventHandler<SyntaxScrollAnnotationsStyleEventArgs> ScrollAnnotationsStyle {
            add { this.Events.AddHandler(scrollAnnotationStyle, value); }
            remove { this.Events.RemoveHandler(scrollAnnotationStyle, value); }
        }
        [
        Description(""),
        DXCategory("Events"),
        ]
        public new event EventHandler<ScrollBarCustomDrawEventArgs> CustomDrawScroll {
            add { this.Events.AddHandler(customDrawScroll, value); }
            remove { this.Events.RemoveHandler(customDrawScroll, value); }
        }
        /// <summary>
        /// After a resize, the find panel is snapped back to the editor and the search and error
        /// annotations are rebuilt.
        /// </summary>
        protected override void OnClientSizeChanged(EventArgs e) {
            base.OnClientSizeChanged(e);
            if(findPanel != null) findPanel.SnapToOwner();
            AnnotationManager.Reset(ScrollAnnotationKind.SearchResult);
            AnnotationManager.Reset(ScrollAnnotationKind.ErrorFound);
        }
        /// <summary>
        /// Non-null only while a find panel exists; CloseFindPanel sets it back to null.
        /// </summary>
        SyntaxEditFindPanel findPanel;
        /// <summary>
        /// Opens at most one panel and seeds its search text with the current selection.
        /// </summary>
        internal void ShowFindPanel() {
            if(findPanel != null) return;
            findPanel = new SyntaxEditFindPanel(this);
            findPanel.Initialize();
            findPanel.SetSearch(SelectedText);
            findPanel.ShowPanel();
        }
        /// <summary>
        /// Does nothing when the panel is missing or hidden. Otherwise it disposes the panel and
        /// clears all search state and its highlights and annotations.
        /// </summary>
        internal void CloseFindPanel() {
            if(findPanel == null) return;
            if(!findPanel.Visible) return;
            findPanel.Hide();
            findPanel.Dispose();
            findPanel = null;
            DisposeFindResources();
            ResetDocument();
            AnnotationManager.Reset(ScrollAnnotationKind.SearchResult);
        }
        internal void UpdateErrorAnnotations() {
            AnnotationManager.Reset(ScrollAnnotationKind.ErrorFound);
        }
        /// <summary>
        /// True only when the controller allows annotations and the highlighter reports an error on
        /// that row. Without a highlighter the result is false.
        /// </summary>
        internal bool EnsureRowContainsError(int rowHandle) {
            return EditController.QueryShowAnnotations() && Highlighter != null && Highlighter.EnsureRowContainsError(rowHandle);
        }
        /// <summary>
        /// The row handle is used as the line index into the search table.
        /// </summary>
        internal bool EnsureRowContainsSearchResult(int rowHandle) {
            return EditController.QueryShowAnnotations() && SearchContains(rowHandle);
        }
    }
    public class SyntaxScrollAnnotationInfo : IComparable<SyntaxScrollAnnotationInfo> {
        public SyntaxScrollAnnotationInfo() {
            Color = Color.Empty;
            LineIndex = -1;
            Index = -1;
        }
        public int LineIndex { get; set; }
        public int Index { get; set; }
        public Color Color { get; set; }
        int IComparable<SyntaxScrollAnnotationInfo>.CompareTo(SyntaxScrollAnnotationInfo other) {
            if(other == null) return -1;
            if(Index >= 0) return this.Index.CompareTo(other.Index);
            return this.LineIndex.CompareTo(other.LineIndex);
        }
    }
}
