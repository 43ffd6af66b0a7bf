// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.ReportPrintTool.
using System;

namespace DevExpress.XtraReports.UI
{
    /// <summary>Shows a report's document in the preview window.</summary>
    public class ReportPrintTool : IDisposable
    {
        readonly XtraReport report;
        DevExpress.XtraPrinting.Preview.PrintPreviewRibbonForm previewRibbonForm;
        public ReportPrintTool(XtraReport report) { this.report = report; }
        /// <summary>
        /// createDocumentIfEmpty is ignored here, so ShowRibbonPreviewDialog still creates an empty
        /// document; in DevExpress, false leaves it uncreated.
        /// </summary>
        public ReportPrintTool(XtraReport report, bool createDocumentIfEmpty) { this.report = report; }
        /// <summary>The preview window, made on first use and shown by ShowRibbonPreviewDialog.</summary>
        public DevExpress.XtraPrinting.Preview.PrintPreviewRibbonForm PreviewRibbonForm
        {
            get { return previewRibbonForm ?? (previewRibbonForm = new DevExpress.XtraPrinting.Preview.PrintPreviewRibbonForm()); }
        }
        public void ShowRibbonPreviewDialog()
        {
            using (var f = PreviewRibbonForm)
            {
                if (report.DocumentLines.Count == 0 && report.PrintingSystem.Lines.Count == 0) report.CreateDocument();
                f.Box.Lines = report.DocumentLines.Count > 0 ? System.Linq.Enumerable.ToArray(report.DocumentLines) : report.PrintingSystem.Lines.ToArray();
                f.ShowDialog();
            }
            previewRibbonForm = null;
        }
        public void Dispose() { }
    }
}
