// Stand-in for the DevExpress library: DevExpress.XtraPdfViewer.PdfViewer.
using System.IO;
using System.Windows.Forms;

namespace DevExpress.XtraPdfViewer
{
    /// <summary>A panel that keeps the loaded PDF's bytes; pages are not rendered.</summary>
    public class PdfViewer : Panel
    {
        public object MenuManager { get; set; }
        public PdfZoomMode ZoomMode { get; set; }
        /// <summary>The loaded document's bytes, or null when none is open.</summary>
        public byte[] DocumentBytes { get; private set; }
        public bool IsDocumentOpened { get { return DocumentBytes != null; } }
        public PdfNavigationPaneVisibility NavigationPaneInitialVisibility { get; set; }
        public float HorizontalScrollPosition { get; set; }
        public float VerticalScrollPosition { get; set; }
        /// <summary>The page count of the loaded document (0 when none is open).</summary>
        public int PageCount { get; private set; }
        public event DevExpress.Pdf.PdfPasswordRequestedEventHandler PasswordRequested;
        public event System.EventHandler<PdfAnnotationCreatingEventArgs> AnnotationCreating;
        public event System.EventHandler<PdfAnnotationCreatedEventArgs> AnnotationCreated;
        public event System.EventHandler<PdfAnnotationChangedEventArgs> AnnotationChanged;
        public event System.EventHandler<PdfAnnotationGotFocusEventArgs> AnnotationGotFocus;
        public event System.EventHandler<PdfAnnotationDeletingEventArgs> AnnotationDeleting;
        public void LoadDocument(Stream stream)
        {
            var ms = new MemoryStream();
            stream.CopyTo(ms);
            SetDocument(ms.ToArray());
        }
        public void LoadDocument(string path) { SetDocument(File.ReadAllBytes(path)); }
        void SetDocument(byte[] bytes)
        {
            var dp = new DevExpress.Pdf.PdfDocumentProcessor();
            dp.LoadDocument(new MemoryStream(bytes));
            DocumentBytes = bytes;
            PageCount = dp.Document.Pages.Count;
            Invalidate();
        }
        /// <summary>Prints the open document on the settings' printer, a page for each of its pages (the stand-in renders no PDF content: each page carries its number).</summary>
        public void Print(DevExpress.Pdf.PdfPrinterSettings settings)
        {
            if (DocumentBytes == null) return;
            using (var doc = new System.Drawing.Printing.PrintDocument())
            {
                if (settings != null && settings.Settings != null) doc.PrinterSettings = settings.Settings;
                int page = 0;
                doc.PrintPage += (s, e) =>
                {
                    page++;
                    e.Graphics.DrawString(page + " / " + PageCount, System.Windows.Forms.Control.DefaultFont, System.Drawing.Brushes.Black, e.MarginBounds.Left, e.MarginBounds.Bottom);
                    e.HasMorePages = page < PageCount;
                };
                doc.Print();
            }
        }
        /// <summary>Printing is the renderer's part (no PDF renderer here): it needs an open document and sends nothing.</summary>
        public void Print() { if (DocumentBytes == null) throw new System.InvalidOperationException("No document is open."); }
        public void CloseDocument() { DocumentBytes = null; PageCount = 0; Invalidate(); }
        /// <summary>Writes the open document's bytes to the file.</summary>
        public void SaveDocument(string path) { if (DocumentBytes != null) File.WriteAllBytes(path, DocumentBytes); }
        /// <summary>Scrolls so the position's page is shown (pages stacked, A4, as wide as the viewer).</summary>
        public void EnsureVisibility(DevExpress.Pdf.PdfDocumentPosition position)
        {
            VerticalScrollPosition = (float)((position.PageNumber - 1) * 842 * Scale);
            Invalidate();
        }
        double Scale { get { return ClientSize.Width > 0 ? ClientSize.Width / 595.0 : 1; } }
        /// <summary>The client point of a page position (pages stacked, A4, as wide as the viewer).</summary>
        public System.Drawing.PointF GetClientPoint(DevExpress.Pdf.PdfDocumentPosition position)
        {
            return new System.Drawing.PointF((float)(position.Point.X * Scale - HorizontalScrollPosition),
                (float)(((position.PageNumber - 1) * 842 + 842 - position.Point.Y) * Scale - VerticalScrollPosition));
        }
    }
}
