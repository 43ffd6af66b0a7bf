// Stand-in for the DevExpress library: DevExpress.XtraReports.UserDesigner.XRDesignRibbonForm.
using System;
using System.Windows.Forms;
using DevExpress.XtraReports.UI;

namespace DevExpress.XtraReports.UserDesigner
{
    /// <summary>The report designer, a plain window: it lists the report's bands and controls (a control's text can be
    /// edited in its row) and saves the layout as XML through the report storage (ReportStorageExtension) to the file
    /// the layout came from, or that the user names for a new report.</summary>
    public class XRDesignRibbonForm : DevExpress.XtraBars.Ribbon.RibbonForm
    {
        readonly ListView list = new ListView { View = View.Details, Dock = DockStyle.Fill, FullRowSelect = true, LabelEdit = false };
        readonly Button save = new Button { Text = "Speichern", Dock = DockStyle.Top };
        public XRDesignRibbonForm()
        {
            Text = "Berichtsdesigner";
            list.Columns.Add("Band", 150); list.Columns.Add("Control", 150); list.Columns.Add("Text", 300);
            Controls.Add(list); Controls.Add(save);
            save.Click += (s, e) => SaveReport();
        }
        public XRDesignMdiController DesignMdiController { get; } = new XRDesignMdiController();
        public XtraReport Report { get; private set; }

        public void OpenReport(XtraReport report)
        {
            Report = report;
            list.Items.Clear();
            foreach (Band b in report.Bands)
                foreach (XRControl c in b.Controls)
                    list.Items.Add(new ListViewItem(new[] { b.Name ?? b.GetType().Name, c.Name ?? c.GetType().Name, c.Text ?? "" }));
            DesignMdiController.OnDesignPanelLoaded(new DesignerLoadedEventArgs(new XRDesignerHost(report)));
        }

        /// <summary>Writes the layout through the global report storage, or as XML when none is registered; a new report
        /// (no file yet) asks for its file first, in the folder of the report storage (StorageOptions.RootDirectory).</summary>
        public void SaveReport()
        {
            if (Report == null) return;
            if (string.IsNullOrEmpty(Report.SourceUrl))
                using (var dialog = new SaveFileDialog { Filter = "Report (*.repx)|*.repx", DefaultExt = "repx", FileName = Report.Name,
                                                         InitialDirectory = DevExpress.XtraReports.Configuration.Settings.Default.StorageOptions.RootDirectory })
                {
                    if (dialog.ShowDialog(this) != DialogResult.OK) return;
                    Report.SourceUrl = dialog.FileName;
                }
            var ext = DevExpress.XtraReports.Extensions.ReportStorageExtension.Global;
            if (ext != null) ext.SetData(Report, Report.SourceUrl); else Report.SaveLayoutToXml(Report.SourceUrl);
        }
    }
}
