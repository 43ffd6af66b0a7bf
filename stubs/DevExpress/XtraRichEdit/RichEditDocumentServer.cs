// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.RichEditDocumentServer.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraRichEdit
{
    public class RichEditDocumentServer : IDisposable
    {
        public DevExpress.XtraRichEdit.API.Native.Document Document { get; } = new DevExpress.XtraRichEdit.API.Native.Document();
        public string Text { get { return Document.Box.Text; } set { Document.Box.Text = value; } }
        public string RtfText { get { return Document.Box.Rtf; } set { Document.Box.Rtf = value; } }
        private string html;
        public void LoadDocument(System.IO.Stream stream, DocumentFormat format)
        {
            var text = new System.IO.StreamReader(stream, System.Text.Encoding.UTF8).ReadToEnd();
            html = format == DocumentFormat.Html ? text : null;
            if (format == DocumentFormat.Rtf) RtfText = text; else Text = text;
        }
        /// <summary>The loaded HTML as it was; else the plain text as HTML.</summary>
        public string HtmlText
        {
            get { return html ?? "<html><body>" + System.Net.WebUtility.HtmlEncode(Text).Replace("\n", "<br>") + "</body></html>"; }
            set { html = value; Text = value; }
        }
        public void Dispose() { Document.Box.Dispose(); }
    }
}
