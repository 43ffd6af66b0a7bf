// Stand-in for the DevExpress library: DevExpress.Pdf.PdfDocumentProcessor.
using System;
using System.Drawing;
using System.IO;
using System.Text;
using System.Text.RegularExpressions;

namespace DevExpress.Pdf
{
    /// <summary>
    /// Reads a PDF's page count (its "/Type /Page" objects; a non-empty file that has none, such as the stand-in's
    /// text exports, is one page). Pages are not rendered: a page bitmap is blank. Attachments, annotations and appended
    /// pages are kept in memory; SaveDocument writes the loaded file's bytes.
    /// </summary>
    public class PdfDocumentProcessor : IDisposable
    {
        public PdfDocument Document { get; private set; }
        public void LoadDocument(Stream stream)
        {
            var ms = new MemoryStream();
            stream.CopyTo(ms);
            var text = Encoding.GetEncoding("ISO-8859-1").GetString(ms.ToArray());
            int pages = Regex.Matches(text, @"/Type\s*/Page(?![s\w])").Count;
            if (pages == 0 && text.Trim().Length > 0) pages = 1;
            Document = new PdfDocument();
            for (int i = 0; i < pages; i++) Document.Pages.Add(new PdfPage());
            bytes = ms.ToArray();
        }
        byte[] bytes;
        public event PdfPasswordRequestedEventHandler PasswordRequested;
        public void CloseDocument() { Document = null; bytes = null; }
        /// <summary>Starts an empty document that AppendDocument fills; path names the file it is for.</summary>
        public void CreateEmptyDocument(string path) { Document = new PdfDocument(); bytes = null; }
        public void SaveDocument(string path) { if (bytes != null) File.WriteAllBytes(path, bytes); }
        public void SaveDocument(string path, PdfSaveOptions options) { SaveDocument(path); }
        public void AttachFile(PdfFileAttachment attachment) { Document.FileAttachments.Add(attachment); }
        public void DeleteAttachment(PdfFileAttachment attachment) { Document.FileAttachments.Remove(attachment); }
        /// <summary>Adds the pages of another document.</summary>
        public void AppendDocument(string path)
        {
            var other = new PdfDocumentProcessor();
            other.LoadDocument(path);
            Document.Pages.AddRange(other.Document.Pages);
        }
        public System.Collections.Generic.IList<PdfMarkupAnnotationData> GetMarkupAnnotationData(int pageNumber) { return Document.Pages[pageNumber - 1].MarkupAnnotations.AsReadOnly(); }
        public void DeleteMarkupAnnotation(PdfMarkupAnnotationData annotation) { foreach (var p in Document.Pages) p.MarkupAnnotations.Remove(annotation); }
        public void LoadDocument(string path) { using (var f = File.OpenRead(path)) LoadDocument(f); }
        /// <summary>A white A4-shaped bitmap whose longer side is largestEdgeLength pixels.</summary>
        public Bitmap CreateBitmap(int pageNumber, int largestEdgeLength)
        {
            if (Document == null || pageNumber < 1 || pageNumber > Document.Pages.Count) throw new ArgumentOutOfRangeException("pageNumber");
            var bmp = new Bitmap(Math.Max(1, largestEdgeLength * 210 / 297), Math.Max(1, largestEdgeLength));
            using (var g = Graphics.FromImage(bmp)) g.Clear(Color.White);
            return bmp;
        }
        public void Dispose() { }
    }
}
