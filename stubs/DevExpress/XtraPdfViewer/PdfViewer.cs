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
        public void LoadDocument(Stream stream)
        {
            var ms = new MemoryStream();
            stream.CopyTo(ms);
            DocumentBytes = ms.ToArray();
            Invalidate();
        }
        public void LoadDocument(string path) { DocumentBytes = File.ReadAllBytes(path); Invalidate(); }
        public void CloseDocument() { DocumentBytes = null; Invalidate(); }
    }
}
