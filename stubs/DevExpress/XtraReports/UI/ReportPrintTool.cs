// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.ReportPrintTool.
using System;

namespace DevExpress.XtraReports.UI
{
    /// <summary>Shows a report's document in the preview window.</summary>
    public class ReportPrintTool : IDisposable
    {
        readonly XtraReport report;
        public ReportPrintTool(XtraReport report) { this.report = report; }
        public void ShowRibbonPreviewDialog()
        {
            using (var f = new DevExpress.XtraPrinting.Preview.PrintPreviewRibbonForm())
            {
                if (report.DocumentLines.Count == 0 && report.PrintingSystem.Lines.Count == 0) report.CreateDocument();
                f.Box.Lines = report.DocumentLines.Count > 0 ? System.Linq.Enumerable.ToArray(report.DocumentLines) : report.PrintingSystem.Lines.ToArray();
                f.ShowDialog();
            }
        }
        public void Dispose() { }
    }
}
