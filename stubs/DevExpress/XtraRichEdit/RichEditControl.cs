// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.RichEditControl.
using System;
using System.Windows.Forms;
namespace DevExpress.XtraRichEdit
{
    /// <summary>A rich text editor control; its text is that of its Document.</summary>
    public class RichEditControl : Control
    {
        public DevExpress.XtraRichEdit.API.Native.Document Document { get; } = new DevExpress.XtraRichEdit.API.Native.Document();
        public override string Text { get { return Document.Box.Text; } set { Document.Box.Text = value; } }
        public string RtfText { get { return Document.Box.Rtf; } set { Document.Box.Rtf = value; } }
        public RichEditViewType ActiveViewType { get; set; }
        public DocumentLayoutUnit LayoutUnit { get; set; }
        /// <summary>Read-only: the text box takes no input.</summary>
        public bool ReadOnly { get { return Document.Box.ReadOnly; } set { Document.Box.ReadOnly = value; } }
        protected override void Dispose(bool disposing) { if (disposing) Document.Box.Dispose(); base.Dispose(disposing); }
    }
}
