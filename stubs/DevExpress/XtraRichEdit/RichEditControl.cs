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
        protected override void Dispose(bool disposing) { if (disposing) Document.Box.Dispose(); base.Dispose(disposing); }
    }
}
