// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.RichEditDocumentServer.
using System;
using System.Collections.Generic;
using System.Linq;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraRichEdit
{
    public class RichEditDocumentServer : IDisposable
    {
        public DevExpress.XtraRichEdit.API.Native.Document Document { get; } = new DevExpress.XtraRichEdit.API.Native.Document();
        public RichEditControlOptions Options { get; } = new RichEditControlOptions();
        public string Text { get { return Document.Box.Text; } set { Document.Box.Text = value; } }
        public string RtfText { get { return Document.Box.Rtf; } set { Document.Box.Rtf = value; } }
        private string html;
        /// <summary>
        /// raiseDocumentClosing is ignored and no closing event is raised, unlike DevExpress, which
        /// raises DocumentClosing when it is true.
        /// </summary>
        public void CreateNewDocument(bool raiseDocumentClosing) { html = null; Document.Box.Clear(); }
        public void LoadDocument(System.IO.Stream stream, DocumentFormat format)
        {
            var text = new System.IO.StreamReader(stream, System.Text.Encoding.UTF8).ReadToEnd();
            html = format == DocumentFormat.Html ? text : null;
            if (format == DocumentFormat.Rtf) RtfText = text; else Text = text;
        }
        /// <summary>As LoadDocument(stream, format); sourceUri is the base path of the document's relative links (not followed here).</summary>
        public void LoadDocument(System.IO.Stream stream, DocumentFormat format, string sourceUri) { LoadDocument(stream, format); }
        public void LoadDocument(string fileName) { LoadDocument(fileName, FormatOf(fileName)); }
        /// <summary>Reads the text of a file: RTF as RTF, the paragraphs of a .docx/.odt, other formats as plain text.</summary>
        public void LoadDocument(string fileName, DocumentFormat format)
        {
            if (format == DocumentFormat.OpenXml || format == DocumentFormat.OpenDocument)
            {
                bool docx = format == DocumentFormat.OpenXml;
                using (var zip = System.IO.Compression.ZipFile.OpenRead(fileName))
                {
                    var entry = zip.GetEntry(docx ? "word/document.xml" : "content.xml");
                    if (entry == null) throw new System.IO.InvalidDataException("No document part in " + fileName);
                    System.Xml.Linq.XDocument xml;
                    using (var s = entry.Open()) xml = System.Xml.Linq.XDocument.Load(s);
                    var paragraphs = xml.Descendants().Where(e => e.Name.LocalName == "p" || (!docx && e.Name.LocalName == "h"));
                    html = null;
                    Document.Box.Text = string.Join("\n", paragraphs.Select(p => docx ? string.Concat(p.Descendants().Where(e => e.Name.LocalName == "t").Select(e => e.Value)) : p.Value));
                }
                return;
            }
            using (var f = System.IO.File.OpenRead(fileName)) LoadDocument(f, format);
        }
        static DocumentFormat FormatOf(string fileName)
        {
            switch (System.IO.Path.GetExtension(fileName).ToLowerInvariant())
            {
                case ".rtf": return DocumentFormat.Rtf;
                case ".txt": return DocumentFormat.PlainText;
                case ".htm": case ".html": return DocumentFormat.Html;
                case ".odt": return DocumentFormat.OpenDocument;
                // Any other extension, .doc and .mht included, is read as .docx, unlike
                // DevExpress, which picks those formats by their own extensions.
                default: return DocumentFormat.OpenXml;
            }
        }
        /// <summary>The loaded HTML as it was; else the plain text as HTML.</summary>
        public string HtmlText
        {
            get { return html ?? "<html><body>" + System.Net.WebUtility.HtmlEncode(Text).Replace("\n", "<br>") + "</body></html>"; }
            // The markup becomes the plain text with its tags, unlike DevExpress, which parses the
            // HTML into formatted content.
            set { html = value; Text = value; }
        }
        /// <summary>Writes the document: RTF for Rtf, else its text (the plain part; no other file format is written).</summary>
        public void SaveDocument(System.IO.Stream stream, DocumentFormat format)
        {
            var w = new System.IO.StreamWriter(stream);
            w.Write(format == DocumentFormat.Rtf ? RtfText : Text);
            w.Flush();
        }
        /// <summary>Writes the document's text (the plain part: no PDF is rendered).</summary>
        public void ExportToPdf(System.IO.Stream stream, DevExpress.XtraPrinting.PdfExportOptions options) { SaveDocument(stream, DocumentFormat.PlainText); }
        public void ExportToPdf(System.IO.Stream stream) { SaveDocument(stream, DocumentFormat.PlainText); }
        public void ExportToPdf(string fileName) { using (var f = System.IO.File.Create(fileName)) ExportToPdf(f); }
        public void Dispose() { Document.Box.Dispose(); }
    }
}
