// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.API.Native.Document.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraRichEdit.API.Native
{
    /// <summary>The document of a RichEditDocumentServer, kept in a framework RichTextBox.</summary>
    public class Document
    {
        internal readonly System.Windows.Forms.RichTextBox Box = new System.Windows.Forms.RichTextBox();
        /// <summary>The caret: the start of the text box's selection.</summary>
        public DocumentPosition CaretPosition
        {
            get { return new DocumentPosition(Box.SelectionStart); }
            set { Box.Select(value?.ToInt() ?? 0, 0); }
        }
        public DocumentRange InsertText(DocumentPosition pos, string text)
        {
            Box.Select(pos?.ToInt() ?? Box.TextLength, 0);
            Box.SelectedText = text ?? "";
            return new DocumentRange(pos?.ToInt() ?? 0, (text ?? "").Length);
        }
        public DocumentRange Range { get { return new DocumentRange(0, Box.TextLength); } }
        /// <summary>Batches changes: the text box does not lay out until the matching EndUpdate.</summary>
        public void BeginUpdate() { Box.SuspendLayout(); }
        public void EndUpdate() { Box.ResumeLayout(); }
        public void LoadDocument(System.IO.Stream stream, DevExpress.XtraRichEdit.DocumentFormat format)
        {
            var text = new System.IO.StreamReader(stream, System.Text.Encoding.Default).ReadToEnd();
            if (format == DevExpress.XtraRichEdit.DocumentFormat.Rtf) Box.Rtf = text;
            else if (format == DevExpress.XtraRichEdit.DocumentFormat.Html) Box.Text = HtmlToText(text);
            else Box.Text = text;
        }
        public void LoadDocument(byte[] bytes, DevExpress.XtraRichEdit.DocumentFormat format) { LoadDocument(new System.IO.MemoryStream(bytes ?? new byte[0]), format); }
        /// <summary>Writes the document: RTF as RTF, any other format as its plain text (the stand-in keeps no Word layout).</summary>
        public void SaveDocument(System.IO.Stream stream, DevExpress.XtraRichEdit.DocumentFormat format)
        {
            var bytes = System.Text.Encoding.Default.GetBytes(format == DevExpress.XtraRichEdit.DocumentFormat.Rtf ? Box.Rtf : Box.Text);
            stream.Write(bytes, 0, bytes.Length);
        }
        /// <summary>The text of an HTML document: line breaks and paragraph ends become new lines, tags go, entities are decoded.</summary>
        static string HtmlToText(string html)
        {
            var m = System.Text.RegularExpressions.Regex.Match(html, @"<body[^>]*>(.*)</body>", System.Text.RegularExpressions.RegexOptions.Singleline | System.Text.RegularExpressions.RegexOptions.IgnoreCase);
            if (m.Success) html = m.Groups[1].Value;
            html = System.Text.RegularExpressions.Regex.Replace(html, @"\r?\n", " ");
            html = System.Text.RegularExpressions.Regex.Replace(html, @"<br\s*/?>|</p>|</div>", "\n", System.Text.RegularExpressions.RegexOptions.IgnoreCase);
            html = System.Text.RegularExpressions.Regex.Replace(html, @"<[^>]*>", "");
            return System.Net.WebUtility.HtmlDecode(html).TrimEnd('\n');
        }
        internal Action<object> BeforeExport;
        /// <summary>The range as an HTML document (lines as paragraphs), in the encoding a BeforeExport handler sets.</summary>
        public string GetHtmlText(DocumentRange range, DevExpress.Office.Services.IUriProvider provider)
        {
            var options = new DevExpress.XtraRichEdit.Export.HtmlDocumentExporterOptions();
            BeforeExport?.Invoke(options);
            var sb = new System.Text.StringBuilder();
            sb.Append("<html><head><meta http-equiv=\"Content-Type\" content=\"text/html; charset=").Append(options.Encoding.WebName).Append("\"></head><body>");
            foreach (var line in GetText(range).Replace("\r\n", "\n").Split('\n'))
                sb.Append("<p>").Append(System.Net.WebUtility.HtmlEncode(line)).Append("</p>");
            return sb.Append("</body></html>").ToString();
        }
        public DocumentRange[] FindAll(string text, SearchOptions options)
        {
            var found = new List<DocumentRange>();
            if (string.IsNullOrEmpty(text)) return found.ToArray();
            var cmp = (options & SearchOptions.CaseSensitive) != 0 ? StringComparison.Ordinal : StringComparison.OrdinalIgnoreCase;
            for (int i = Box.Text.IndexOf(text, cmp); i >= 0; i = Box.Text.IndexOf(text, i + text.Length, cmp)) found.Add(new DocumentRange(i, text.Length));
            return found.ToArray();
        }
        public int ReplaceAll(string text, string replaceWith, SearchOptions options)
        {
            var ranges = FindAll(text, options);
            for (int i = ranges.Length - 1; i >= 0; i--) { Box.Select(ranges[i].Start, ranges[i].Length); Box.SelectedText = replaceWith; }
            return ranges.Length;
        }
        public string GetRtfText(DocumentRange range) { return Box.Rtf; }
        public string GetText(DocumentRange range) { return Box.Text.Substring(range.Start, range.Length); }
    }
}
