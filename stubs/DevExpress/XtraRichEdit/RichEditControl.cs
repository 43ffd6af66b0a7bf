// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.RichEditControl.
using System;
using System.Windows.Forms;
namespace DevExpress.XtraRichEdit
{
    /// <summary>A rich text editor control; its text is that of its Document.</summary>
    public class RichEditControl : Control, IRichEditControl, DevExpress.XtraRichEdit.Services.IRichEditCommandFactoryService
    {
        public DevExpress.XtraRichEdit.API.Native.Document Document { get; } = new DevExpress.XtraRichEdit.API.Native.Document();
        /// <summary>The document's text box fills the control; an HTML export raises BeforeExport.</summary>
        public RichEditControl()
        {
            Document.Box.Dock = DockStyle.Fill;
            Controls.Add(Document.Box);
            Document.BeforeExport = o => BeforeExport?.Invoke(this, new BeforeExportEventArgs(o));
        }
        public event BeforeExportEventHandler BeforeExport;
        public RichEditControlOptions Options { get; } = new RichEditControlOptions();
        readonly System.Collections.Generic.Dictionary<Type, object> services = new System.Collections.Generic.Dictionary<Type, object>();
        /// <summary>The control's services; the command factory is the control itself until replaced.</summary>
        public new object GetService(Type serviceType)
        {
            if (services.TryGetValue(serviceType, out object s)) return s;
            return serviceType == typeof(DevExpress.XtraRichEdit.Services.IRichEditCommandFactoryService) ? this : base.GetService(serviceType);
        }
        public void ReplaceService<T>(T service) { services[typeof(T)] = service; }
        DevExpress.XtraRichEdit.Commands.RichEditCommand DevExpress.XtraRichEdit.Services.IRichEditCommandFactoryService.CreateCommand(DevExpress.XtraRichEdit.Commands.RichEditCommandId id)
        {
            return id == DevExpress.XtraRichEdit.Commands.RichEditCommandId.FileSave ? new DevExpress.XtraRichEdit.Commands.SaveDocumentCommand(this) : new DevExpress.XtraRichEdit.Commands.RichEditCommand(this);
        }
        public object MenuManager { get; set; }
        /// <summary>The document as HTML (paragraphs as lines); setting it loads HTML.</summary>
        public string HtmlText
        {
            get { return Document.GetHtmlText(Document.Range, null); }
            set { Document.LoadDocument(new System.IO.MemoryStream(System.Text.Encoding.UTF8.GetBytes(value ?? "")), DocumentFormat.Html); }
        }
        public override string Text { get { return Document.Box.Text; } set { Document.Box.Text = value; } }
        public string RtfText { get { return Document.Box.Rtf; } set { Document.Box.Rtf = value; } }
        public RichEditViewType ActiveViewType { get; set; }
        public DocumentLayoutUnit LayoutUnit { get; set; }
        /// <summary>Read-only: the text box takes no input.</summary>
        public bool ReadOnly { get { return Document.Box.ReadOnly; } set { Document.Box.ReadOnly = value; } }
        protected override void Dispose(bool disposing) { if (disposing) Document.Box.Dispose(); base.Dispose(disposing); }
    }
}
