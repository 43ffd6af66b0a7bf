// Stand-in for the DevExpress library: DevExpress.Pdf.PdfDocument.
using System.Collections.Generic;

namespace DevExpress.Pdf
{
    public class PdfDocument
    {
        public List<PdfPage> Pages { get; } = new List<PdfPage>();
    }
}
