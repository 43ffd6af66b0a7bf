// Stand-in for the DevExpress library: the PDF export of a document's lines (DevExpress.XtraPrinting's PDF writer),
// handing on to PDFsharp.
using System;
using System.Collections.Generic;
using System.IO;
using PdfSharp.Drawing;
using PdfSharp.Fonts;
using PdfSharp.Pdf;

namespace DevExpress.XtraPrinting.Native
{
    /// <summary>Writes text lines as A4 PDF pages, the cells of a tab-separated line in columns, as text a PDF reader
    /// finds. Fonts come from the machine's DejaVu Sans (Debian's fonts-dejavu-core) or, on Windows, Arial.</summary>
    internal static class PdfLines
    {
        /// <summary>The lines a page holds (header and footer lines count as lines).</summary>
        internal const int LinesPerPage = 60;
        const double Margin = 40, LineHeight = 12.5, FontSize = 9;
        static readonly object gate = new object();

        public static void Write(IList<string> lines, Stream stream, string title)
        {
            lock (gate)
            {
                if (GlobalFontSettings.FontResolver == null) GlobalFontSettings.FontResolver = new FileFontResolver();
            }
            var doc = new PdfDocument();
            if (!string.IsNullOrEmpty(title)) doc.Info.Title = title;
            var font = new XFont(FileFontResolver.Family, FontSize, XFontStyleEx.Regular, new XPdfFontOptions(PdfFontEncoding.Unicode));
            XGraphics gfx = null;
            double y = 0, width = 0;
            var queue = new Queue<string>(lines.Count == 0 ? new[] { "" } : (IEnumerable<string>)lines);
            while (queue.Count > 0)
            {
                if (gfx == null || y + LineHeight > gfx.PageSize.Height - Margin)
                {
                    if (gfx != null) gfx.Dispose();
                    var page = doc.AddPage();
                    page.Width = XUnit.FromMillimeter(210); page.Height = XUnit.FromMillimeter(297);
                    gfx = XGraphics.FromPdfPage(page);
                    y = Margin; width = gfx.PageSize.Width - 2 * Margin;
                }
                var cells = (queue.Dequeue() ?? "").Split('\t');
                double cellWidth = width / cells.Length;
                var rests = new string[cells.Length];
                for (int i = 0; i < cells.Length; i++)
                {
                    // A cell too wide for its column is cut at a word and goes on in the next line.
                    var text = cells[i]; rests[i] = "";
                    while (text.Length > 1 && gfx.MeasureString(text, font).Width > cellWidth)
                    {
                        var cut = text.LastIndexOf(' ', text.Length - 2);
                        if (cut <= 0) cut = text.Length - 1;
                        rests[i] = text.Substring(cut).TrimStart() + (rests[i].Length > 0 ? " " + rests[i] : "");
                        text = text.Substring(0, cut);
                    }
                    gfx.DrawString(text, font, XBrushes.Black, new XRect(Margin + i * cellWidth, y, cellWidth, LineHeight), XStringFormats.TopLeft);
                }
                if (Array.Exists(rests, r => r.Length > 0)) { var next = new List<string> { string.Join("\t", rests) }; next.AddRange(queue); queue = new Queue<string>(next); }
                y += LineHeight;
            }
            gfx.Dispose();
            doc.Save(stream, false);
        }

        public static void Write(IList<string> lines, string path, string title)
        {
            using (var f = File.Create(path)) Write(lines, f, title);
        }

        /// <summary>Reads the font file of the machine: every family asked for is drawn in the one sans font.</summary>
        class FileFontResolver : IFontResolver
        {
            internal const string Family = "Arial";
            public FontResolverInfo ResolveTypeface(string familyName, bool isBold, bool isItalic) { return new FontResolverInfo("sans"); }
            public byte[] GetFont(string faceName)
            {
                foreach (var f in new[] { "/usr/share/fonts/truetype/dejavu/DejaVuSans.ttf", Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Fonts) ?? "", "arial.ttf") })
                    if (File.Exists(f)) return File.ReadAllBytes(f);
                throw new FileNotFoundException("No font for the PDF export: install fonts-dejavu-core.");
            }
        }
    }
}
