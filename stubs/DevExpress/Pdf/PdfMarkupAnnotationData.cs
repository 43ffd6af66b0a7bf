// Stand-in for the DevExpress library: DevExpress.Pdf.PdfMarkupAnnotationData.
using System;
namespace DevExpress.Pdf
{
    /// <summary>The data of a markup annotation (comment) on a page.</summary>
    public class PdfMarkupAnnotationData
    {
        public PdfRectangle Bounds { get; set; }
        public string Name { get; set; } = "";
        public string Subject { get; set; } = "";
        public string Contents { get; set; } = "";
        public string Author { get; set; } = "";
        public PdfRGBColor Color { get; set; }
        public DateTimeOffset? CreationDate { get; set; }
        public DateTimeOffset? ModificationDate { get; set; }
        public double Opacity { get; set; } = 1;
    }
}
