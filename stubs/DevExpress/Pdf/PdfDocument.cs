// Stand-in for the DevExpress library: DevExpress.Pdf.PdfDocument.
using System.Collections.Generic;

namespace DevExpress.Pdf
{
    public class PdfDocument
    {
        public List<PdfPage> Pages { get; } = new List<PdfPage>();
        /// <summary>The embedded files (the stand-in reads none from the file; AttachFile adds to it).</summary>
        public List<PdfFileAttachment> FileAttachments { get; } = new List<PdfFileAttachment>();
        /// <summary>The interactive form; null: the stand-in reads no form fields.</summary>
        public PdfInteractiveForm AcroForm { get; set; }
    }
}
