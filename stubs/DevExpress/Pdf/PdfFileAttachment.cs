// Stand-in for the DevExpress library: DevExpress.Pdf.PdfFileAttachment.
using System;

namespace DevExpress.Pdf
{
    /// <summary>A file embedded in a PDF document.</summary>
    public class PdfFileAttachment
    {
        public string FileName { get; set; } = "";
        public byte[] Data { get; set; }
        public DateTime? CreationDate { get; set; }
        public string Description { get; set; } = "";
        public long Size { get { return Data == null ? 0 : Data.Length; } }
    }
}
