// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.ReportDesignTool.
using System;
using DevExpress.XtraReports.UserDesigner;

namespace DevExpress.XtraReports.UI
{
    /// <summary>Opens a report in the designer window (the plain stand-in designer).</summary>
    public class ReportDesignTool : IDisposable
    {
        readonly XtraReport report;
        public ReportDesignTool(XtraReport report) { this.report = report; }
        public XRDesignRibbonForm DesignRibbonForm { get; } = new XRDesignRibbonForm();
        public XRDesignRibbonForm DesignForm { get { return DesignRibbonForm; } }
        public void ShowRibbonDesignerDialog() { DesignRibbonForm.OpenReport(report); DesignRibbonForm.ShowDialog(); }
        public void ShowDesignerDialog() { ShowRibbonDesignerDialog(); }
        public void Dispose() { DesignRibbonForm.Dispose(); }
    }
}
