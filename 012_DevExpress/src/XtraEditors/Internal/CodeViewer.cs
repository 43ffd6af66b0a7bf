/*
 * Hosts a SyntaxEdit docked to fill a user control and configures it for three languages: criteria
 * expressions, CSS and HTML. CodeViewerBase builds the editor in its constructor and asks the
 * subclass, through factory methods, for a highlighter, autocomplete, syntax, comment and folding
 * handler. Text reads and writes the editor directly; writing it also resets folding and document
 * state and restarts highlighting. Editor value changes surface as CodeChanged. Scroll-annotation
 * colors come from a small per-kind table. The HTML viewer subscribes to its handlers' events
 * after construction, re-raises them with itself as sender, and detaches them in Dispose.
 */
using DevExpress.Data.Controls.ExpressionEditor;
using DevExpress.Utils;
using DevExpress.Utils.Html;
using DevExpress.XtraEditors.SyntaxEditor;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using ES = DevExpress.XtraEditors.Annotations.ScrollAnnotationKind;
namespace DevExpress.XtraEditors.Internal {
    /// <summary>
    /// Expression viewer: supplies an expression highlighter and autocomplete handler and returns
    /// null for the syntax and comment handlers; folding keeps the base default of null.
    /// </summary>
    [ToolboxItem(false)]
    public sealed class ExpressionCodeViewer : CodeViewerBase {
        /// <summary>
        /// Like every factory override here, this runs from the CodeViewerBase constructor before
        /// any derived constructor body, so it can rely only on the base editor field, which is
        /// already assigned.
        /// </summary>
        internal override SyntaxHighlighterBase CreateHighlighter() {
            return new ExpressionHighlighter(editor);
        }
        internal override AutocompleteHandlerBase CreateAutocompleteHandler() {
            return new ExpressionAutocompleteHandler(editor);
        }
        internal override SyntaxHandler CreateSyntaxHandler() {
            return null;
        }
        internal override CommentHandler CreateCommentHandler() {
            return null;
        }
        /// <summary>
        /// Designer-facing alias for Text, so writing it also resets folding and restarts
        /// highlighting through the base setter.
        /// </summary>
        [DefaultValue("")]
        public string Expression {
            get { return Text; }
            set { Text = value; }
        }
        public void SetExpressionContext(ExpressionEditorContext ctx) {
            // If the editor's autocomplete handler is not an ExpressionAutocompleteHandler, the
            // context is silently ignored.
            var da = editor.AutocompleteHandler as ExpressionAutocompleteHandler;
            if(da != null) da.SetExpressionContext(ctx);
        }
    }
    /// <summary>
    /// CSS viewer: adds comment and folding handlers on top of highlighting and autocomplete, and
    /// exposes the highlighter's class lookup over the current text.
    /// </summary>
    [ToolboxItem(false)]
    public sealed class CssCodeViewer : CodeViewerBase {
        internal override SyntaxHighlighterBase CreateHighlighter() {
            return new CssMarkupHighlighter(editor);
        }
        internal override AutocompleteHandlerBase CreateAutocompleteHandler() {
            return new CssAutocompleteHandler(editor);
        }
        internal override CommentHandler CreateCommentHandler() {
            return new CssCommentHandler(editor);
        }
        internal override SyntaxFoldingManagerBase CreateFoldingManager() {
            return new CssFoldingManager(editor);
        }
        [DefaultValue("")]
        public string Styles {
            get { return Text; }
            set { Text = value; }
        }
        /// <summary>
        /// The CSS highlighter rescans the editor's current text on each call; the freshly created
        /// empty dictionary is returned only when the highlighter is of another type.
        /// </summary>
        public Dictionary<string, List<int>> GetClasses() {
            var res = new Dictionary<string, List<int>>();
            var da = editor.Highlighter as CssMarkupHighlighter;
            if(da != null)
                return da.GetClasses(editor.Text);
            return res;
        }
    }
    /// <summary>
    /// HTML viewer: configures all five handlers and adds three public events that relay requests
    /// coming from the autocomplete and syntax handlers.
    /// </summary>
    [ToolboxItem(false)]
    public sealed class HtmlCodeViewer : CodeViewerBase {
        /// <summary>
        /// Runs after the base constructor, so the handlers from the factory overrides are already
        /// attached to the editor. The type checks skip wiring for a handler of another type.
        /// HasEvents is subscribed on both handlers and routed to one method.
        /// </summary>
        public HtmlCodeViewer() {
            var ea = editor.AutocompleteHandler as HtmlAutocompleteHandler;
            if(ea != null) {
                ea.HasEvents += new HtmlSyntaxHasEventsEventHandler(HtmlCodeViewer_HasEvents);
                ea.GenerateClass += new HtmlAutocompleteGenerateClassEventHandler(HtmlCodeViewer_CreateClass);
                ea.EditHtmlImages += new EventHandler(HtmlCodeViewer_EditHtmlImages);
            }
            var ec = editor.SyntaxHandler as HtmlSyntaxHandler;
            if(ec != null) {
                ec.HasEvents += new HtmlSyntaxHasEventsEventHandler(HtmlCodeViewer_HasEvents);
                ec.ClassValueClick += new HtmlSyntaxElementClickEventHandler(HtmlCodeViewer_ClassValueClick);
            }
        }
        /// <summary>
        /// Unsubscribing with new delegate instances works because delegate removal matches on
        /// target and method, not on reference. Detaching happens before base.Dispose, which then
        /// detaches the base class's own editor events.
        /// </summary>
        protected override void Dispose(bool disposing) {
            var ea = editor.AutocompleteHandler as HtmlAutocompleteHandler;
            if(ea != null) {
                ea.HasEvents -= new HtmlSyntaxHasEventsEventHandler(HtmlCodeViewer_HasEvents);
                ea.GenerateClass -= new HtmlAutocompleteGenerateClassEventHandler(HtmlCodeViewer_CreateClass);
                ea.EditHtmlImages -= new EventHandler(HtmlCodeViewer_EditHtmlImages);
            }
            var ec = editor.SyntaxHandler as HtmlSyntaxHandler;
            if(ec != null) {
                ec.HasEvents -= new HtmlSyntaxHasEventsEventHandler(HtmlCodeViewer_HasEvents);
                ec.ClassValueClick -= new HtmlSyntaxElementClickEventHandler(HtmlCodeViewer_ClassValueClick);
            }
            base.Dispose(disposing);
        }
        /// <summary>
        /// Fills the query args with whether each public event currently has a subscriber; with
        /// none attached, all three flags are false.
        /// </summary>
        void HtmlCodeViewer_HasEvents(object sender, HtmlSyntaxHasEventsEventArgs e) {
            e.HasEditHtmlImages = EditHtmlImages != null;
            e.HasClassValueClick = ClassValueClick != null;
            e.HasGenerateClass = GenerateClass != null;
        }
        public event HtmlSyntaxElementClickEventHandler ClassValueClick;
        /// <summary>
        /// Re-raises the syntax handler's click with this viewer as sender; the click is dropped
        /// when nobody listens.
        /// </summary>
        void HtmlCodeViewer_ClassValueClick(object sender, HtmlSyntaxElementClickEventArgs e) {
            if(ClassValueClick != null)
                ClassValueClick(this, e);
        }
        public event HtmlAutocompleteGenerateClassEventHandler GenerateClass;
        /// <summary>
        /// Relays the autocomplete handler's class-generation request with this viewer as sender,
        /// or drops it when unsubscribed.
        /// </summary>
        void HtmlCodeViewer_CreateClass(object sender, HtmlAutocompleteGenerateClassEventEventArgs e) {
            if(GenerateClass != null)
                GenerateClass(this, e);
        }
        public event EventHandler EditHtmlImages;
        void HtmlCodeViewer_EditHtmlImages(object sender, EventArgs e) {
            if(EditHtmlImages != null)
                EditHtmlImages(this, e);
        }
        internal override SyntaxHighlighterBase CreateHighlighter() {
            return new HtmlMarkupHighlighter(editor);
        }
        internal override AutocompleteHandlerBase CreateAutocompleteHandler() {
            return new HtmlAutocompleteHandler(editor);
        }
        internal override SyntaxHandler CreateSyntaxHandler() {
            return new HtmlSyntaxHandler(editor);
        }
        internal override SyntaxFoldingManagerBase CreateFoldingManager() {
            return new HtmlFoldingManager(editor);
        }
        internal override CommentHandler CreateCommentHandler() {
            return new HtmlCommentHandler(editor);
        }
        /// <summary>
        /// Designer-facing alias for Text.
        /// </summary>
        [DefaultValue("")]
        public string Template {
            get { return Text; }
            set { Text = value; }
        }
        /// <summary>
        /// Like the three methods below, this forwards to the HTML autocomplete handler and does
        /// nothing if the handler is of another type.
        /// </summary>
        public void SetAvailableStyles(IEnumerable<string> styles) {
            var ea = editor.AutocompleteHandler as HtmlAutocompleteHandler;
            if(ea != null)
                ea.SetAvailableStyles(styles);
        }
        public void SetAvailableFields(IEnumerable<string> fields) {
            var ea = editor.AutocompleteHandler as HtmlAutocompleteHandler;
            if(ea != null)
                ea.SetAvailableFields(fields);
        }
        public void SetAvailableRepositoryItems(IEnumerable<string> names) {
            var ea = editor.AutocompleteHandler as HtmlAutocompleteHandler;
            if(ea != null)
                ea.SetAvailableRepositoryItems(names);
        }
        /// <summary>
        /// The images object is passed through untyped to the handler's SetAvailableImages.
        /// </summary>
        public void SetAvailableHtmlImages(object htmlImages) {
            var ea = editor.AutocompleteHandler as HtmlAutocompleteHandler;
            if(ea != null)
                ea.SetAvailableImages(htmlImages);
        }
        /// <summary>
        /// Same pattern as the CSS viewer: the highlighter scans the current text, and the empty
        /// dictionary is returned only when it is not an HtmlMarkupHighlighter.
        /// </summary>
        public Dictionary<string, List<int>> GetClasses() {
            var res = new Dictionary<string, List<int>>();
            var da = editor.Highlighter as HtmlMarkupHighlighter;
            if(da != null)
                return da.GetClasses(editor.Text);
            return res;
        }
    }
    /// <summary>
    /// Owns one SyntaxEdit and builds its handlers through the factory methods. CreateSyntaxHandler
    /// and CreateFoldingManager default to null; the other three must be supplied.
    /// </summary>
    [ToolboxItem(false)]
    public abstract class CodeViewerBase : XtraUserControl {
        /// <summary>
        /// Assigned in the constructor before any factory method is called, which lets the
        /// overrides pass it to the handlers they create.
        /// </summary>
        protected readonly SyntaxEdit editor;
        /// <summary>
        /// Consulted whenever the editor asks for a scroll-annotation color.
        /// </summary>
        readonly AnnotationsStyle style;
        internal abstract SyntaxHighlighterBase CreateHighlighter();
        internal abstract AutocompleteHandlerBase CreateAutocompleteHandler();
        internal abstract CommentHandler CreateCommentHandler();
        internal virtual SyntaxHandler CreateSyntaxHandler() {
            return null;
        }
        internal virtual SyntaxFoldingManagerBase CreateFoldingManager() {
            return null;
        }
        public event EventHandler CodeChanged;
        public CodeViewerBase() {
            this.EnableIXtraResizeableControlInterfaceProxy = false;
            editor = new SyntaxEdit();
            // Property changes are batched between BeginInit and EndInit.
            editor.Properties.BeginInit();
            editor.Properties.AcceptsTab = true;
            editor.Properties.ReadOnly = true;
            // The editor starts read-only, but with UseReadOnlyAppearance off it is not drawn in
            // the read-only style.
            editor.Properties.UseReadOnlyAppearance = false;
            editor.Properties.UseAdvancedMode = DefaultBoolean.True;
            editor.Properties.EndInit();
            // These are virtual calls from a constructor. Derived field initializers have already
            // run, but derived constructor bodies have not. That is why HtmlCodeViewer wires its
            // handler events in its own constructor rather than in these factories.
            editor.Highlighter = CreateHighlighter();
            editor.AutocompleteHandler = CreateAutocompleteHandler();
            editor.SyntaxHandler = CreateSyntaxHandler();
            editor.CommentHandler = CreateCommentHandler();
            editor.FoldingManager = CreateFoldingManager();
            editor.Dock = DockStyle.Fill;
            editor.Parent = this;
            // Puts the caret at the start with an empty selection.
            editor.Select(0, 0);
            editor.Properties.ScrollAnnotationsOptions.ShowErrors = DefaultBoolean.True;
            editor.EditValueChanged += OnEditValueChanged;
            editor.ScrollAnnotationsStyle += Editor_ScrollAnnotationsStyle;
            style = new AnnotationsStyle();
            // Errors take the skin's Danger fill color and find results its Warning color; other
            // annotation kinds have no entry and keep the editor's color.
            style.ErrorsColor = DevExpress.LookAndFeel.DXSkinColors.FillColors.Danger;
            style.SearchResultsColor = DevExpress.LookAndFeel.DXSkinColors.FillColors.Warning;
        }
        /// <summary>
        /// GetColor returns Color.Empty for kinds without an entry, and then e.Color is left
        /// unchanged.
        /// </summary>
        void Editor_ScrollAnnotationsStyle(object sender, SyntaxScrollAnnotationsStyleEventArgs e) {
            var color = style.GetColor(e.Kind);
            if(!color.IsEmpty)
                e.Color = color;
        }
        /// <summary>
        /// Base disposal runs first; the two editor events are detached only on the disposing path.
        /// </summary>
        protected override void Dispose(bool disposing) {
            base.Dispose(disposing);
            if(disposing) {
                editor.EditValueChanged -= OnEditValueChanged;
                editor.ScrollAnnotationsStyle -= Editor_ScrollAnnotationsStyle;
            }
        }
        /// <summary>
        /// Each editor value change is relayed as CodeChanged with this control as sender and empty
        /// args, and dropped when no one subscribes.
        /// </summary>
        void OnEditValueChanged(object sender, EventArgs e) {
            if(CodeChanged != null)
                CodeChanged(this, EventArgs.Empty);
        }
        [Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override string Text {
            get { return editor.Text; }
            set {
                editor.Text = value;
                editor.FoldingManager.ResetState();
                editor.ResetDocument();
                editor.StartHighlightUpdate();
            }
        }
        [Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public bool ReadOnly {
            get { return editor.ReadOnly; }
            set { editor.ReadOnly = value; }
        }
        [Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public DevExpress.XtraEditors.Controls.BorderStyles BorderStyle {
            get { return editor.BorderStyle; }
            set { editor.BorderStyle = value; }
        }
        [DefaultValue(ScrollBars.Vertical), Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual ScrollBars ScrollBars {
            get { return editor.Properties.ScrollBars; }
            set { editor.Properties.ScrollBars = value; }
        }
        [DefaultValue(DefaultBoolean.Default), Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public DefaultBoolean ShowLineNumbers {
            get { return editor.ShowLineNumbers; }
            set { editor.ShowLineNumbers = value; }
        }
        [DefaultValue(DefaultBoolean.Default), Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public DefaultBoolean ShowIndentGuides {
            get { return editor.ShowIndentGuides; }
            set { editor.ShowIndentGuides = value; }
        }
        [DefaultValue(DefaultBoolean.Default), Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public DefaultBoolean AllowCodeFolding {
            get { return editor.AllowCodeFolding; }
            set { editor.AllowCodeFolding = value; }
        }
        public void Undo() {
            editor.Undo();
        }
        public void Redo() {
            editor.Redo();
        }
        /// <summary>
        /// Errors go to the highlighter only if one is set; ResetErrors clears them by passing null
        /// instead of a collection.
        /// </summary>
        public void SetErrors(IEnumerable<DxHtmlException> errors) {
            if(editor.Highlighter != null)
                editor.Highlighter.SetErrors(errors);
        }
        public void ResetErrors() {
            if(editor.Highlighter != null)
                editor.Highlighter.SetErrors(null);
        }
        public void SetHotTrackPosition(int position) {
            editor.HotTrackPosition = position;
        }
        public void NavigateToPosition(int position) {
            editor.SetCaretPosition(position, true);
        }
        /// <summary>
        /// Moves the caret to the end of the current text first, so the pasted text is inserted
        /// after the existing text.
        /// </summary>
        public void Append(string text) {
            editor.SetCaretPosition(editor.Text.Length, false);
            editor.InnerEditorPaste(text);
        }

        /// <summary>
        /// Maps annotation kinds to colors; only the kinds assigned through the two properties ever
        /// get an entry, and a later assignment overwrites an earlier one.
        /// </summary>
        sealed class AnnotationsStyle {
            readonly Dictionary<DevExpress.XtraEditors.Annotations.ScrollAnnotationKind, System.Drawing.Color> colors = new Dictionary<DevExpress.XtraEditors.Annotations.ScrollAnnotationKind, System.Drawing.Color>();
            public System.Drawing.Color ErrorsColor {
                get { return GetColor(ES.Errors); }
                set { colors[ES.Errors] = value; }
            }
            public System.Drawing.Color SearchResultsColor {
                get { return GetColor(ES.FindResults); }
                set { colors[ES.FindResults] = value; }
            }
            /// <summary>
            /// Returns Color.Empty for a kind with no entry, which callers treat as "no override".
            /// </summary>
            public System.Drawing.Color GetColor(DevExpress.XtraEditors.Annotations.ScrollAnnotationKind kind) {
                System.Drawing.Color color;
                if(!colors.TryGetValue(kind, out color))
                    return System.Drawing.Color.Empty;
                return color;
            }
        }
    }
}
