// Stand-in for the DevExpress library: DevExpress.Pdf.PdfPage.
using System;

namespace DevExpress.Pdf
{
    public class PdfPage
    {
    }
}
