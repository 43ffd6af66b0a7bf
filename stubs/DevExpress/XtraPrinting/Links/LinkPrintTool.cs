// Stand-in for the DevExpress library: DevExpress.XtraPrinting.Links.LinkPrintTool.
using System;
using DevExpress.XtraPrinting.Preview;

namespace DevExpress.XtraPrinting.Links
{
    public class LinkPrintTool : IDisposable
    {
        readonly LinkBase link;
        public LinkPrintTool(LinkBase link) { this.link = link; }
        public PrintPreviewRibbonForm PreviewRibbonForm { get; } = new PrintPreviewRibbonForm();
        public PrintingSystemBase PrintingSystem { get { return link.PrintingSystemBase; } }
        /// <summary>Shows the link's document in the preview window, modal.</summary>
        public void ShowRibbonPreviewDialog(DevExpress.LookAndFeel.UserLookAndFeel lookAndFeel)
        {
            // This stub ignores the look-and-feel argument; DevExpress applies it to the preview
            // form.
            PreviewRibbonForm.Box.Lines = link.PrintingSystemBase.Lines.ToArray();
            PreviewRibbonForm.ShowDialog();
        }
        public void Dispose() { PreviewRibbonForm.Dispose(); }
    }
}
