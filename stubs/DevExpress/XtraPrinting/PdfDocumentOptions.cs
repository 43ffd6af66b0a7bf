// Stand-in for the DevExpress library: DevExpress.XtraPrinting.PdfDocumentOptions.
using System;

namespace DevExpress.XtraPrinting
{
    /// <summary>
    /// Only Title is exported; DevExpress exports all.
    /// </summary>
    public class PdfDocumentOptions
    {
        public string Application { get; set; } = "";
        public string Author { get; set; } = "";
        public string Title { get; set; } = "";
        public string Subject { get; set; } = "";
        public string Producer { get; set; } = "";
        public string Keywords { get; set; } = "";
    }
}
