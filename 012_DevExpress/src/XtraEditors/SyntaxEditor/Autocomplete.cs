/*
 * Runs code completion and auto-closing of quotes and brackets for a SyntaxEdit. The editor's key
 * and mouse hooks decide whether a key is consumed, and typing starts a background query.
 * StartUpdate copies the caret line and indices, cancels any earlier query and runs Process on the
 * thread pool; Process waits for syntax highlighting and builds the word context. AfterProcess
 * then runs on the UI scheduler, drops the result if the caret has moved, and shows or refilters a
 * popup filled from the subclass's QueryPopupItems. Picking an item completes or replaces the
 * typed word, and typing an opener inserts its closer and remembers the pair until the next
 * character, backspace or click.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Design;
using System.Linq;
using System.Text;
using System.Threading;
using System.Threading.Tasks;
using System.Windows.Forms;
using System.Xml.Serialization;
using DevExpress.Data;
using DevExpress.Data.Utils;
using DevExpress.Utils;
using DevExpress.Utils.Svg;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.TableLayout;
using DevExpress.XtraEditors.TextEditController;
using DevExpress.XtraEditors.TextEditController.Caret;
using DevExpress.XtraEditors.TextEditController.InputHandler;

namespace DevExpress.XtraEditors.SyntaxEditor {
    /// <summary>
    /// Base for language-specific completion, where subclasses supply only the item list. It holds
    /// the shared state: a lazily created popup, one cancellation source for the single query in
    /// flight, the last accepted query result, and the pending auto-closed pair.
    /// </summary>
    abstract class AutocompleteHandlerBase {
        #region fields
        SyntaxEditPopupMenu popup;
        /// <summary>
        /// Belongs to the latest query only; each StartUpdate cancels and replaces it, and Cancel
        /// clears it.
        /// </summary>
        CancellationTokenSource cts;
        #endregion
        public AutocompleteHandlerBase(SyntaxEdit ownerEdit) {
            this.OwnerEdit = ownerEdit;
        }

        #region helpers
        protected abstract IEnumerable<AutocompleteKeyword> QueryPopupItems(AutocompleteContext ctx);
        protected TextEditController.TextEditController EditController { get { return OwnerEdit.EditController; } }
        protected SyntaxEdit OwnerEdit { get; private set; }
        /// <summary>
        /// Openers are matched before closers in GetQuotes, so for the two quote entries (same open
        /// and close char) a typed quote is always treated as an opener.
        /// </summary>
        protected List<QuotesPair> AutoClosingQuotes = new List<QuotesPair> {
            new QuotesPair('\'', '\''), new QuotesPair('"', '"'), new QuotesPair('(', ')'), new QuotesPair('{', '}')
        };

        /// <summary>
        /// Case-insensitive prefix filter over the source. A null source or an empty word yields an
        /// empty list, and the filter is lazy, so each enumeration by the caller re-runs it.
        /// Example: word "se" keeps "SELECT" and "set".
        /// </summary>
        protected IEnumerable<AutocompleteKeyword> GetStartsWithItems(AutocompleteContext ctx, IEnumerable<AutocompleteKeyword> source) {
            string input = ctx.Word;
            List<AutocompleteKeyword> destination = new List<AutocompleteKeyword>();

            if(source != null && !string.IsNullOrEmpty(input))
                return source.Where(kw => kw.Keyword.StartsWithInvariantCultureIgnoreCase(input));

            return destination;
        }
        #endregion


        #region events, event handlers
        /// <summary>
        /// Built on first access. The field is assigned before the later this.Popup calls, so those
        /// calls return it rather than creating another popup.
        /// </summary>
        protected SyntaxEditPopupMenu Popup {
            get {
                if(popup == null) {
                    popup = CreatePopup();
                    popup.ListBoxItemClick += Popup_ListBoxItemClick;
                    ItemTemplateBase template = CreateListBoxTemplate();
                    if(template != null) {
                        this.Popup.ListBox.Templates.Add(template);
                        this.Popup.ListBox.ItemAutoHeight = true;
                    }
                    this.Popup.ListBox.CustomizeItem += ListBox_CustomizeItem;
                }
                return popup;
            }
        }

        /// <summary>
        /// One auto-height row with one element bound to Keyword; its name "keyword" is what
        /// ListBox_CustomizeItem looks up to set the image.
        /// </summary>
        protected virtual ItemTemplateBase CreateListBoxTemplate() {
            var template = new ItemTemplateBase();
            template.Rows.Add(new TableRowDefinition() { AutoHeight = true });
            var tmpl = new TemplatedItemElement() { FieldName = "Keyword", Name = "keyword" };
            tmpl.ImageOptions.SvgImageSize = new Size(16, 16);
            tmpl.ImageOptions.ImageToTextAlignment = TileControlImageToTextAlignment.Left;
            tmpl.Appearance.Normal.Font = RepositoryItemSyntaxEdit.defaultFont;
            tmpl.Appearance.Normal.TextOptions.WordWrap = WordWrap.NoWrap;
            tmpl.TextAlignment = TileItemContentAlignment.MiddleLeft;
            template.Elements.Add(tmpl);
            return template;
        }
        /// <summary>
        /// kw is null when the data item is not an AutocompleteKeyword; the base SetKeywordImage
        /// ignores it and always sets the attribute icon.
        /// </summary>
        protected virtual void ListBox_CustomizeItem(object sender, CustomizeTemplatedItemEventArgs e) {
            var kw = e.DataItem as AutocompleteKeyword;
            var kwImage = e.TemplatedItem.GetElementByName("keyword");
            if(kwImage != null)
                SetKeywordImage(kwImage.ImageOptions, kw);
        }
        protected virtual void SetKeywordImage(ImageOptions io, AutocompleteKeyword kw) {
            io.SvgImage = SvgAttribute;
        }
        protected virtual SyntaxEditPopupMenu CreatePopup() {
            return new SyntaxEditPopupMenu(OwnerEdit);
        }
        /// <summary>
        /// A click can move the caret, so the pending auto-closed pair is dropped and the popup
        /// hidden.
        /// </summary>
        public virtual void OnMouseDown(MouseEventArgs e) {
            AutoClosedQuotesOnMouseDown();
            Popup.HidePopupForm();
        }
        protected virtual bool IsPopupNavigationKey(Keys k) {
            switch (k) {
                case Keys.Up: case Keys.Down:
                case Keys.PageUp: case Keys.PageDown:
                    return true;
            }
            return false;
        }
        protected virtual bool IsLineNavigationKey(Keys k) {
            switch (k) {
                case Keys.Left: case Keys.Right:
                case Keys.Home: case Keys.End:
                    return true;
            }
            return false;
        }
        /// <summary>
        /// Returns true when the key is consumed. Backspace handling for auto-closed pairs runs
        /// first, even when the popup is open. Escape closes the popup, Up/Down/PageUp/PageDown
        /// move its selection, and Left/Right/Home/End close it but return false so the caret still
        /// moves.
        /// </summary>
        public virtual bool BeforeKeyDown(KeyEventArgs e) {
            if(OwnerEdit.Properties.ReadOnly) return false;
            AutoClosedQuotesBeforeKeyDown(e);
            if(Popup.Visible) {
                if(e.KeyCode == Keys.Escape) {
                    Popup.HidePopupForm();
                    return true;
                }
                if(IsPopupNavigationKey(e.KeyCode)) {
                    Popup.ListBox.ProcessKeyDown(e);
                    return true;
                }
                if(IsLineNavigationKey(e.KeyCode))
                    Popup.HidePopupForm();
            }
            return false;
        }
        public virtual void AfterKeyDown(KeyEventArgs e) {
        }
        #endregion

        #region text input
        protected AutocompleteTaskResult AutocompleteResult { get; set; }

        public void Cancel() {
            if (cts != null) {
                cts.Cancel();
                cts.Dispose();
                cts = null;
            }
        }

        /// <summary>
        /// The line text and caret indices are read here on the UI thread, so the background work
        /// sees a fixed snapshot.
        /// </summary>
        protected void StartUpdate(AutocompleteQueryMode mode) {
            StartUpdate(GetLineUnderCaret(), EditController.Caret.State.LineIndex, GetCharIndexUnderCaret(), mode, OwnerEdit.EnsureUITaskScheduler());
        }

        /// <summary>
        /// Clearing AutocompleteResult stops ApplySelectedItem from using an old context while the
        /// new query runs. The token passed to StartNew makes a query cancelled before it starts
        /// end as Canceled, which AfterProcess ignores.
        /// </summary>
        private void StartUpdate(string line, int lineInd, int chInd, AutocompleteQueryMode mode, TaskScheduler uiScheduler) {
            AutocompleteResult = null;
            if (cts != null) {
                cts.Cancel();
                cts.Dispose();
            }
            cts = new CancellationTokenSource();
            AutocompleteTaskInput input = new AutocompleteTaskInput() {
                InputLine = line, LineIndex = lineInd, CharIndex = chInd, Mode = mode, Token = cts.Token
            };
            // The continuation is scheduled on the UI scheduler whether the task completed,
            // faulted or was cancelled; AfterProcess filters by status.
            Task.Factory.StartNew(state => Process(state), input, cts.Token).ContinueWith((task) => AfterProcess(task), uiScheduler);
        }

        /// <summary>
        /// Background step. It returns null when there is no highlighter, highlighting is not ready
        /// within 1000 ms, the wait is cancelled, the snapshot line or char index lies outside the
        /// highlighted text, or the query was cancelled while the context was built.
        /// </summary>
        AutocompleteTaskResult Process(object state) {
            var input = state as AutocompleteTaskInput;
            if (OwnerEdit.Highlighter == null)
                return null;
            var highlightResult = OwnerEdit.Highlighter.Highlight;
            if (highlightResult == null) {
                var hlTask = OwnerEdit.Highlighter.HighlightTask;
                if (hlTask == null)
                    return null;
                try {
                    // Wait returns false on timeout and throws when the token is cancelled; the
                    // catch turns the throw into a null result.
                    if (hlTask.Wait(1000, input.Token))
                        highlightResult = OwnerEdit.Highlighter.Highlight;
                } catch {
                    return null;
                }
            }
            if (highlightResult == null)
                return null;

            if (highlightResult.Lines.Count - 1 < input.LineIndex)
                return null;

            var line = highlightResult.Lines[input.LineIndex];
            // CharIndex equal to the length is allowed: the caret sits at the end of the line.
            if (line.Text.Length < input.CharIndex)
                return null;

            input.Highlight = highlightResult;
            var ctx = GetContextUnderCaret(input);

            if (input.Token.IsCancellationRequested)
                return null;

            return new AutocompleteTaskResult() {
                Context = ctx, CharIndex = input.CharIndex, LineIndex = input.LineIndex, Mode = input.Mode
            };
        }
        private void AfterProcess(Task<AutocompleteTaskResult> task) {
            if (task.Status != TaskStatus.RanToCompletion)
                return;
            var result = task.Result;
            if (result != null)
                AfterProcess(result);
        }
        /// <summary>
        /// Stale results are dropped. Example: typing "ab" fast starts a query at char 1 and one at
        /// char 2; if the first finishes with the caret already at 2, it is ignored.
        /// </summary>
        private void AfterProcess(AutocompleteTaskResult result) {
            var currCharInd = GetCharIndexUnderCaret();
            var currLineInd = EditController.Caret.State.LineIndex;
            if (result.CharIndex != currCharInd || result.LineIndex != currLineInd)
                return;

            // Saved so that accepting an item later uses the word and start index of this query.
            AutocompleteResult = result;

            switch (result.Mode) {
                case AutocompleteQueryMode.Forced:
                    OnAutocompleteForcedReady(result.Context);
                    break;
                case AutocompleteQueryMode.Hidden:
                    OnAutocompleteHiddenReady(result.Context);
                    break;
                case AutocompleteQueryMode.Visible:
                    OnAutocompleteVisibleReady(result.Context);
                    break;
            }
        }
        /// <summary>
        /// Enter and Tab accept the selected popup item.
        /// </summary>
        protected virtual bool IsSelectKey(KeyPressEventArgs e) {
            return e.KeyChar == '\r' || e.KeyChar == '\t';
        }

        /// <summary>
        /// Ctrl+Space needs Ctrl alone as modifier; with Shift also held it is not taken. If a
        /// select key finds nothing to apply (no selection or no result), false is returned and the
        /// key is typed normally.
        /// </summary>
        public virtual bool BeforeKeyPress(KeyPressEventArgs e) {
            if(OwnerEdit.Properties.ReadOnly) return false;
            if (e.KeyChar == ' ' && Control.ModifierKeys == Keys.Control) {
                StartUpdate(AutocompleteQueryMode.Forced);
                return true;
            }
            if (IsSelectKey(e) && Popup.Visible)
                if (ApplySelectedItem()) {
                    Popup.HidePopupForm();
                    return true;
                }
            return false;
        }

        /// <summary>
        /// An empty item list leaves the popup as it is; otherwise it is placed at the caret with
        /// the first item selected.
        /// </summary>
        private void OnAutocompleteForcedReady(AutocompleteContext ctx) {
            var data = QueryPopupItems(ctx);
            if(data == null || !data.Any())
                return;
            Popup.SetPosition(EditController.Caret.Position, EditController.Caret.Size.Height);
            Popup.ListBox.DataSource = data;
            Popup.ShowPopupForm();
            Popup.ListBox.SelectedIndex = 0;
        }
        /// <summary>
        /// A query started by typing a letter or digit opens the popup the same way Ctrl+Space
        /// does.
        /// </summary>
        private void OnAutocompleteHiddenReady(AutocompleteContext ctx) {
            OnAutocompleteForcedReady(ctx);
        }
        /// <summary>
        /// Refilters an open popup without moving it. An empty word, such as right after a space,
        /// closes it, as does a filter with no matches.
        /// </summary>
        private void OnAutocompleteVisibleReady(AutocompleteContext ctx) {
            if (string.IsNullOrEmpty(ctx.Word)) {
                Popup.HidePopupForm();
                return;
            }
            var data = QueryPopupItems(ctx);
            Popup.ListBox.DataSource = data;
            if (data != null && data.Any()) {
                Popup.ShowPopupForm();
                Popup.ListBox.SelectedIndex = 0;
            }
            else
                Popup.HidePopupForm();
        }
        /// <summary>
        /// Both checks read Popup.Visible now, while the popup only opens later when a query
        /// completes, so one call starts at most one query. A closed popup opens only on letters or
        /// digits; an open one is refiltered after any character.
        /// </summary>
        public virtual void AfterKeyPress(KeyPressEventArgs e) {
            if(OwnerEdit.Properties.ReadOnly) return;
            if (!Popup.Visible && char.IsLetterOrDigit(e.KeyChar))
                StartUpdate(AutocompleteQueryMode.Hidden);

            if (Popup.Visible) {
                StartUpdate(AutocompleteQueryMode.Visible);
            }
        }
        private void Popup_ListBoxItemClick(object sender, EventArgs e) {
            ApplySelectedItem();
        }
        #endregion

        #region autocomplete lexems
        /// <summary>
        /// Called from Process on a background thread, so it works from the input snapshot rather
        /// than the editor.
        /// </summary>
        protected virtual AutocompleteContext GetContextUnderCaret(AutocompleteTaskInput input) {
            AutocompleteContext ctx = new AutocompleteContext();
            int wordStartIndex;
            ctx.Word = GetWordUnderCaret(input, out wordStartIndex);
            ctx.WordStartIndex = wordStartIndex;
            return ctx;
        }

        /// <summary>
        /// Walks left from the char before the caret until a separator. Example: line "select ab"
        /// with CharIndex 9 reads 'b', 'a', stops at the space at 6, giving "ab" and start index 7.
        /// With CharIndex 0 the loop does not run: empty word, start index 0.
        /// </summary>
        protected virtual string GetWordUnderCaret(AutocompleteTaskInput input, out int wordStartIndex) {
            int ind = input.CharIndex - 1;
            string line = input.InputLine;
            StringBuilder sb = new StringBuilder(128);
            int i = ind;
            for (; i >= 0; i--) {
                var ch = line[i];
                bool isSeparator = IsWordSeparator(ch);
                if (i == 0 || isSeparator) {
                    if (i == 0 && !isSeparator) sb.Insert(0, line[i]);
                    break;
                } else {
                    sb.Insert(0, line[i]);
                }
            }
            wordStartIndex = i + 1;
            return sb.ToString();
        }
        protected virtual string GetLineUnderCaret() {
            return EditController.Document.Lines[EditController.Caret.State.LineIndex].Text;
        }
        protected virtual int GetCharIndexUnderCaret() {
            return EditController.Caret.State.GetLeadingCharIndex();
        }
        protected virtual bool IsWordSeparator(char c) {
            return char.IsWhiteSpace(c) || (char.IsPunctuation(c) && c != '@');
        }
        /// <summary>
        /// Leaves the text unchanged and returns false when nothing is selected or no query result
        /// is stored.
        /// </summary>
        private bool ApplySelectedItem() {
            var kw = Popup.ListBox.SelectedItem as AutocompleteKeyword;
            if (kw == null || AutocompleteResult == null)
                return false;
            ApplySelectedItem(AutocompleteResult.Context, kw);
            return true;
        }
        /// <summary>
        /// With StrictLetterCase the typed word is removed and the keyword inserted with its own
        /// casing, maybe quoted; otherwise only the untyped tail is inserted. Example: typed "sel",
        /// keyword "SELECT": strict gives "SELECT", non-strict inserts "ECT" giving "selECT".
        /// </summary>
        protected virtual void ApplySelectedItem(AutocompleteContext ctx, AutocompleteKeyword kw) {
            if (kw.StrictLetterCase) {
                int lineInd = EditController.Caret.State.LineIndex;
                int currCharInd = EditController.Caret.State.GetLeadingCharIndex();
                int firstCharInd = Math.Max(0, currCharInd - ctx.Word.Length);
                var cs = EditController.InputHandler.CaretState;
                // The caret moves to the word start before removal so the insert lands where the
                // word began.
                cs.SetCharIndex(firstCharInd, false);
                EditController.Document.Remove(lineInd, firstCharInd, lineInd, currCharInd, true, false);
                EditController.InputHandler.Insert(GetKeywordText(ctx, kw, EditController.Document.Lines[lineInd].Text));
            } else {
                string kwRest = kw.Keyword.Substring(ctx.Word.Length, kw.Keyword.Length - ctx.Word.Length);
                EditController.InputHandler.Insert(kwRest);
            }
        }
        /// <summary>
        /// A keyword with whitespace and QuoteWhitespace set is wrapped in single quotes unless the
        /// char before the word is already a quote. Example: "My Table" after a space becomes "'My
        /// Table'", after "'" it stays as is.
        /// </summary>
        string GetKeywordText(AutocompleteContext ctx, AutocompleteKeyword kw, string line) {
            if (kw.QuoteWhitespace && ContainsWhitespace(kw)) {
                int chInd = Math.Max(0, ctx.WordStartIndex - 1);
                bool isQuote = chInd < line.Length && (object.Equals(line[chInd], '\'') || object.Equals(line[chInd], '"'));
                if (!isQuote)
                    return "'" + kw.Keyword + "'";
            }
            return kw.Keyword;
        }
        bool ContainsWhitespace(AutocompleteKeyword kw) {
            string kwText = kw.Keyword;
            for(int i = 0; i < kwText.Length; i++) {
                if(char.IsWhiteSpace(kwText[i]))
                    return true;
            }
            return false;
        }
        #endregion

        #region text processing
        protected internal virtual void ProcessChar(Document document, CaretState caret, char ch) {
            AutoClosedQuotesProcessChar(document, caret, ch);
        }

        protected internal virtual string ProcessNewLine(Document document, CaretState state) {
            return null;
        }

        protected internal virtual bool UpdateCaretPositionAfterNewLine(CaretState state) {
            return false;
        }
        #endregion

        #region images

        /// <summary>
        /// Loaded once from the resources of the concrete handler type's assembly.
        /// </summary>
        protected SvgImage SvgAttribute {
            get {
                if(svgAttribute == null) {
                    svgAttribute = SvgImage.FromResources("DevExpress.XtraEditors.Images.SVG.SyntaxEdit.Attribute.svg", GetType().Assembly);
                }
                return svgAttribute;
            }
        }

        SvgImage svgAttribute;
        #endregion

        #region Auto-closing quotes

        protected class QuotesPair {
            public char Open { get; }
            public char Close { get; }
            public QuotesPair(Char open, Char close) { Open = open; Close = close; }
        }

        /// <summary>
        /// The pair whose closer was inserted right after the caret; null when none is pending.
        /// </summary>
        protected QuotesPair AutoClosedQuotes { get; set; }

        /// <summary>
        /// isOpen is false only when the char matches a closer and no opener; an unmatched char
        /// returns null with isOpen true. Example: ')' gives the ( ) pair with isOpen false.
        /// </summary>
        QuotesPair GetQuotes(Char input, out bool isOpen) {
            isOpen = true;
            var result = AutoClosingQuotes.FirstOrDefault(x => x.Open == input);
            if (result == null) {
                result = AutoClosingQuotes.FirstOrDefault(x => x.Close == input);
                isOpen = result == null;
            }
            return result;
        }
        /// <summary>
        /// Only plain Backspace (no modifiers) with a pending pair: a closer right at the caret is
        /// removed too, so deleting a just-typed '(' also deletes its ')'. The pair is cleared
        /// whether or not anything was removed.
        /// </summary>
        void AutoClosedQuotesBeforeKeyDown(KeyEventArgs e) {
            if (AutoClosedQuotes != null && e.KeyData == Keys.Back) {
                var caret = EditController.Caret.State;
                int lineIndex = caret.LineIndex;
                int charIndex = caret.GetLeadingCharIndex();
                var line = EditController.Document.Lines[lineIndex].Text;
                if (charIndex < line.Length) {
                    char ch = line[charIndex];
                    if (ch == AutoClosedQuotes.Close)
                        EditController.Document.RemoveString(lineIndex, charIndex, lineIndex, charIndex + 1, true);
                }
                AutoClosedQuotes = null;
            }
        }
        /// <summary>
        /// Typing the pending closer when the same char is at the caret removes the existing one,
        /// so it is overtyped: '(' gives "()", then ')' leaves a single ')'. An opener inserts its
        /// closer and keeps the pair; every other char clears it, so only the char right after the
        /// opener can overtype.
        /// </summary>
        void AutoClosedQuotesProcessChar(Document document, CaretState caret, char ch) {
            var isOpen = true;
            var pair = GetQuotes(ch, out isOpen);
            if (pair != null) {
                var lineIndex = caret.LineIndex;
                var charIndex = caret.GetLeadingCharIndex();
                var line = document.Lines[lineIndex].Text;
                if (AutoClosedQuotes != null && ch == AutoClosedQuotes.Close) {
                    if (charIndex < line.Length) {
                        char chAtCaret = line[charIndex];
                        if (chAtCaret == ch)
                            document.RemoveString(lineIndex, charIndex, lineIndex, charIndex + 1, true);
                    }
                } else if (isOpen) {
                    Document doc = new Document(document.Owner);
                    doc.SetText(pair.Close.ToString(), true, true);
                    // The closer goes in through a one-char Document at caret.CharIndex, and the
                    // owner is notified of the text change afterwards.
                    document.Insert(caret.LineIndex, caret.CharIndex, doc);
                    document.Owner.OnDocumentTextChanged();
                    AutoClosedQuotes = pair;
                    return;
                }
            }
            AutoClosedQuotes = null;
        }
        void AutoClosedQuotesOnMouseDown() {
            AutoClosedQuotes = null;
        }
        #endregion

    }
    /// <summary>
    /// Handler that does nothing: its input overrides do no work and return false, so keys go to
    /// the editor unchanged. The shared Default has a null owner, which none of the overridden
    /// members read.
    /// </summary>
    class NullAutocompleteHandler : AutocompleteHandlerBase {
        public NullAutocompleteHandler(SyntaxEdit ownerEdit) : base(ownerEdit) {
        }
        protected override IEnumerable<AutocompleteKeyword> QueryPopupItems(AutocompleteContext ctx) { return null; }
        public override void AfterKeyDown(KeyEventArgs e) { }
        public override void AfterKeyPress(KeyPressEventArgs e) { }
        public override bool BeforeKeyDown(KeyEventArgs e) { return false; }
        public override bool BeforeKeyPress(KeyPressEventArgs e) { return false; }
        public override void OnMouseDown(MouseEventArgs e) {}
        internal static NullAutocompleteHandler Default { get; private set; } = new NullAutocompleteHandler(null);
    }

    class HtmlAutocompleteContext : AutocompleteContext {
        public string Attribute { get; set; }
        public string WholeWord { get; set; }
        public string Tag { get; set; }
        public bool InAttributeValue { get; set; }
        public bool InTagBodyAfterTagName { get; set; }
        public bool InFieldName { get; set; }
    }
    static class HtmlAutocompleteContextExtensions {
        /// <summary>
        /// Only the stored attribute is lowercased (current culture), so value must be lowercase:
        /// Attribute "Class" matches "class" but not "Class". A null or empty attribute never
        /// matches.
        /// </summary>
        public static bool AttributeIs(this HtmlAutocompleteContext ctxHtml, string value) {
            return !string.IsNullOrEmpty(ctxHtml.Attribute) && ctxHtml.Attribute.ToLower() == value;
        }
    }
    class HtmlAutocompleteKeyword : AutocompleteKeyword {
        public HtmlAutocompleteKeyword(string keyword, HtmlAutocompleteKeywordType type) : base(keyword) {
            Type = type;
        }
        public HtmlAutocompleteKeywordType Type { get; set; }
    }
}
