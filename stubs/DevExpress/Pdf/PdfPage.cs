// Stand-in for the DevExpress library: DevExpress.Pdf.PdfPage.
using System;

namespace DevExpress.Pdf
{
    public class PdfPage
    {
        /// <summary>The page's visible area (A4 portrait in points; the stand-in reads no page sizes).</summary>
        public PdfRectangle TrimBox { get; set; } = new PdfRectangle(0, 0, 595, 842);
        /// <summary>The markup annotations on the page.</summary>
        public System.Collections.Generic.List<PdfMarkupAnnotationData> MarkupAnnotations { get; } = new System.Collections.Generic.List<PdfMarkupAnnotationData>();
    }
}
