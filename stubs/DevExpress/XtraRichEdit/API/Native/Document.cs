// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.API.Native.Document.
using System;
using System.Linq;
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
            int at = pos?.ToInt() ?? Box.TextLength;
            Edit(at, 0, text, null);
            return new DocumentRange(at, (text ?? "").Length);
        }
        /// <summary>Replaces the range's text; a field's result range becomes the new text as the field's result.</summary>
        public void Replace(DocumentRange range, string text) { Edit(range.Start, range.Length, text, range.Owner); }
        public FieldCollection Fields { get; } = new FieldCollection();
        internal Func<bool> MergedView;
        /// <summary>The document's text; with merged data shown (Options.MailMerge.ViewMergedData), each merge field reads as
        /// &lt;&lt;name&gt;&gt;. Setting it replaces the text and drops the fields.</summary>
        public string Text
        {
            get
            {
                var text = Box.Text;
                if (MergedView == null || !MergedView()) return text;
                var sb = new System.Text.StringBuilder();
                int done = 0;
                foreach (var f in Fields.OrderBy(x => x.Start))
                {
                    if (f.Start < done || f.Start + f.Length > text.Length) continue;
                    sb.Append(text, done, f.Start - done).Append("<<").Append(f.Name).Append(">>");
                    done = f.Start + f.Length;
                }
                return sb.Append(text.Substring(done)).ToString();
            }
            set { Fields.Clear(); Edit(0, Box.TextLength, value, null); }
        }
        bool editing;
        string lastText = "";
        /// <summary>An edit through the API: fields after it move, the owner field's result becomes the text.</summary>
        void Edit(int start, int length, string text, Field owner)
        {
            text = text ?? "";
            editing = true;
            try { Box.Select(start, length); Box.SelectedText = text; }
            finally { editing = false; }
            Shift(start, length, text.Length, owner);
            if (owner != null) { owner.Start = start; owner.Length = text.Length; }
            lastText = Box.Text;
        }
        /// <summary>Fields behind an edit of [start, start+oldLength) move; fields the edit cuts into are dropped.</summary>
        void Shift(int start, int oldLength, int newLength, Field owner)
        {
            for (int i = Fields.Count - 1; i >= 0; i--)
            {
                var f = Fields[i];
                if (f == owner) continue;
                if (f.Start >= start + oldLength) f.Start += newLength - oldLength;
                else if (f.Start + f.Length > start && f.Start < start + oldLength) Fields.RemoveAt(i);
            }
        }
        /// <summary>A typed edit: found by comparing the text with the last one, it moves the fields the same way.</summary>
        void OnBoxTextChanged(object sender, EventArgs e)
        {
            if (editing) return;
            string now = Box.Text, was = lastText;
            int p = 0;
            while (p < now.Length && p < was.Length && now[p] == was[p]) p++;
            int s = 0;
            while (s < now.Length - p && s < was.Length - p && now[now.Length - 1 - s] == was[was.Length - 1 - s]) s++;
            Shift(p, was.Length - p - s, now.Length - p - s, null);
            lastText = now;
        }
        public Document() { Box.TextChanged += OnBoxTextChanged; }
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
