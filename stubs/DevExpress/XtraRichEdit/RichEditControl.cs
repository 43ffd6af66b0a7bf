// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.RichEditControl.
using System;
using System.Windows.Forms;
namespace DevExpress.XtraRichEdit
{
    /// <summary>A rich text editor control; its text is that of its Document.</summary>
    public class RichEditControl : Control, IRichEditControl, DevExpress.XtraRichEdit.Services.IRichEditCommandFactoryService
    {
        readonly System.Collections.Generic.Dictionary<Type, object> services = new System.Collections.Generic.Dictionary<Type, object>();
        /// <summary>The control's services; the command factory is the control itself until replaced.</summary>
        public new object GetService(Type serviceType)
        {
            if (services.TryGetValue(serviceType, out object s)) return s;
            return serviceType == typeof(DevExpress.XtraRichEdit.Services.IRichEditCommandFactoryService) ? this : base.GetService(serviceType);
        }
        public void ReplaceService<T>(T service) { services[typeof(T)] = service; }
        /// <summary>The command of the control's command factory service.</summary>
        public DevExpress.XtraRichEdit.Commands.RichEditCommand CreateCommand(DevExpress.XtraRichEdit.Commands.RichEditCommandId id)
        {
            return ((DevExpress.XtraRichEdit.Services.IRichEditCommandFactoryService)GetService(typeof(DevExpress.XtraRichEdit.Services.IRichEditCommandFactoryService))).CreateCommand(id);
        }
        public void SaveDocument(System.IO.Stream stream, DocumentFormat format) { Document.SaveDocument(stream, format); }
        DevExpress.XtraRichEdit.Commands.RichEditCommand DevExpress.XtraRichEdit.Services.IRichEditCommandFactoryService.CreateCommand(DevExpress.XtraRichEdit.Commands.RichEditCommandId id)
        {
            // Every id gives a command whose Execute does nothing, FileSave included, unlike
            // DevExpress, where the command performs its action, such as saving the document.
            return id == DevExpress.XtraRichEdit.Commands.RichEditCommandId.FileSave ? new DevExpress.XtraRichEdit.Commands.SaveDocumentCommand(this) : new DevExpress.XtraRichEdit.Commands.RichEditCommand(this);
        }
        public DevExpress.XtraRichEdit.API.Native.Document Document { get; } = new DevExpress.XtraRichEdit.API.Native.Document();
        /// <summary>The document's text box fills the control; an HTML export raises BeforeExport.</summary>
        public RichEditControl()
        {
            Document.Box.Dock = DockStyle.Fill;
            Controls.Add(Document.Box);
            Document.BeforeExport = o => BeforeExport?.Invoke(this, new BeforeExportEventArgs(o));
            Document.MergedView = () => Options.MailMerge.ViewMergedData;
            Document.Box.KeyDown += (s, e) => { if (Options.Behavior.Paste == DocumentCapability.Disabled && (e.KeyData == (Keys.Control | Keys.V) || e.KeyData == (Keys.Shift | Keys.Insert))) e.SuppressKeyPress = true; };
            Document.Box.MouseUp += (s, e) => { if (e.Button == MouseButtons.Right) ShowPopupMenu(e.Location); };
        }
        /// <summary>A right click offers cut, copy and paste; PopupMenuShowing may change the menu, an empty one is not shown.</summary>
        void ShowPopupMenu(System.Drawing.Point location)
        {
            var box = Document.Box;
            // The menu offers only Cut, Copy and Paste, unlike the fuller context menu that
            // DevExpress builds.
            var menu = new DevExpress.XtraRichEdit.Menu.RichEditPopupMenu();
            menu.Items.Add(new DevExpress.Utils.Menu.DXMenuItem("Cut", (s, e) => box.Cut()) { Enabled = !box.ReadOnly && box.SelectionLength > 0 });
            menu.Items.Add(new DevExpress.Utils.Menu.DXMenuItem("Copy", (s, e) => box.Copy()) { Enabled = box.SelectionLength > 0 });
            menu.Items.Add(new DevExpress.Utils.Menu.DXMenuItem("Paste", (s, e) => box.Paste()) { Enabled = !box.ReadOnly && Options.Behavior.Paste != DocumentCapability.Disabled });
            var args = new PopupMenuShowingEventArgs(menu);
            PopupMenuShowing?.Invoke(this, args);
            args.Menu?.ShowPopup(box, location);
        }
        public event System.EventHandler<PopupMenuShowingEventArgs> PopupMenuShowing;
        public event BeforeExportEventHandler BeforeExport;
        public RichEditControlOptions Options { get; } = new RichEditControlOptions();
        public object MenuManager { get; set; }
        /// <summary>The document as HTML (paragraphs as lines); setting it loads HTML.</summary>
        public string HtmlText
        {
            get { return Document.GetHtmlText(Document.Range, null); }
            set { Document.LoadDocument(new System.IO.MemoryStream(System.Text.Encoding.UTF8.GetBytes(value ?? "")), DocumentFormat.Html); }
        }
        public override string Text { get { return Document.Box.Text; } set { Document.Box.Text = value; } }
        public string RtfText { get { return Document.Box.Rtf; } set { Document.Box.Rtf = value; } }
        /// <summary>
        /// Setting the view type only stores it and the display stays as it is, unlike DevExpress,
        /// which switches the view's layout.
        /// </summary>
        public RichEditViewType ActiveViewType { get; set; }
        public RichEditView ActiveView { get { return new RichEditView(Document.Box); } }
        public DocumentLayoutUnit LayoutUnit { get; set; }
        /// <summary>Read-only: the text box takes no input.</summary>
        public bool ReadOnly { get { return Document.Box.ReadOnly; } set { Document.Box.ReadOnly = value; } }
        float Dpi(bool x) { using (var g = CreateGraphics()) return x ? g.DpiX : g.DpiY; }
        public float DpiX { get { return Dpi(true); } }
        public float DpiY { get { return Dpi(false); } }
        /// <summary>The character position under a point given in document units, or Nothing outside the text.</summary>
        public DevExpress.XtraRichEdit.API.Native.DocumentPosition GetPositionFromPoint(System.Drawing.Point documentPoint)
        {
            // The point is always taken as document units, whatever LayoutUnit holds, unlike
            // DevExpress, which reads it in the control's LayoutUnit.
            var p = DevExpress.Office.Utils.Units.DocumentsToPixels(documentPoint, DpiX, DpiY);
            if (!Document.Box.ClientRectangle.Contains(p)) return null;
            return new DevExpress.XtraRichEdit.API.Native.DocumentPosition(Document.Box.GetCharIndexFromPosition(p));
        }
        /// <summary>The bounds of the character at a position, in document units.</summary>
        public System.Drawing.Rectangle GetBoundsFromPosition(DevExpress.XtraRichEdit.API.Native.DocumentPosition pos)
        {
            var p = Document.Box.GetPositionFromCharIndex(pos.ToInt());
            // The box is one pixel wide and as tall as the font, not the character's own laid-out
            // bounds that DevExpress returns.
            return DevExpress.Office.Utils.Units.PixelsToDocuments(new System.Drawing.Rectangle(p, new System.Drawing.Size(1, Document.Box.Font.Height)), DpiX, DpiY);
        }
        public void ScrollToCaret() { Document.Box.ScrollToCaret(); }
        protected override void Dispose(bool disposing) { if (disposing) Document.Box.Dispose(); base.Dispose(disposing); }
    }
}
