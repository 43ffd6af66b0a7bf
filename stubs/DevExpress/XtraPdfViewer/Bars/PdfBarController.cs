// Stand-in for the DevExpress library: DevExpress.XtraPdfViewer.Bars.PdfBarController.
using System.Collections.Generic;
using System.ComponentModel;
using DevExpress.XtraBars;

namespace DevExpress.XtraPdfViewer.Bars
{
    /// <summary>Ties the viewer bar items to their viewer.</summary>
    public class PdfBarController : Component, ISupportInitialize
    {
        public PdfBarController() { }
        public PdfBarController(IContainer container) { container?.Add(this); }
        public List<BarItem> BarItems { get; } = new List<BarItem>();
        public PdfViewer Control { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
