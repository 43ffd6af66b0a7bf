// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.XtraReport.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    /// <summary>Keeps its bands, controls, parameters and data source. CreateDocument fills the controls from the
    /// rows of the data source and keeps the printed text, one line per control or table row; the exports write it.</summary>
    public class XtraReport : XtraReportBase, ISupportInitialize
    {
        public XtraReport() { }
        public DevExpress.XtraReports.Parameters.ParameterCollection Parameters { get; } = new DevExpress.XtraReports.Parameters.ParameterCollection();
        public List<DevExpress.XtraReports.Parameters.ParameterPanelLayoutItem> ParameterPanelLayoutItems { get; } = new List<DevExpress.XtraReports.Parameters.ParameterPanelLayoutItem>();
        public CalculatedFieldCollection CalculatedFields { get; } = new CalculatedFieldCollection();
        public XRControlStyleSheet StyleSheet { get; } = new XRControlStyleSheet();
        public ComponentList ComponentStorage { get; } = new ComponentList();
        public DevExpress.Drawing.DXMargins Margins { get; set; } = new DevExpress.Drawing.DXMargins(100, 100, 100, 100);
        public int PageWidth { get; set; } = 850;
        public int PageHeight { get; set; } = 1100;
        public bool Landscape { get; set; }
        public DevExpress.Drawing.Printing.DXPaperKind PaperKind { get; set; }
        public ReportUnit ReportUnit { get; set; }
        public float SnapGridSize { get; set; }
        public string Version { get; set; }
        public string DisplayName { get; set; }
        public bool RequestParameters { get; set; } = true;
        public DevExpress.XtraReports.ScriptLanguage ScriptLanguage { get; set; }
        public string ScriptsSource { get; set; }
        public XRWatermark Watermark { get; } = new XRWatermark();
        public WatermarkList Watermarks { get; } = new WatermarkList();
        public CrossBandControlList CrossBandControls { get; } = new CrossBandControlList();
        public float PageWidthF { get { return PageWidth; } set { PageWidth = (int)value; } }
        public float PageHeightF { get { return PageHeight; } set { PageHeight = (int)value; } }
        public DevExpress.XtraReports.UI.ReportDesignerOptions DesignerOptions { get; } = new DevExpress.XtraReports.UI.ReportDesignerOptions();
        public DevExpress.XtraPrinting.HorizontalContentSplitting HorizontalContentSplitting { get; set; }
        public class WatermarkList : List<DevExpress.XtraPrinting.Drawing.Watermark> { public void AddRange(DevExpress.XtraPrinting.Drawing.Watermark[] items) { base.AddRange(items); } }
        public class CrossBandControlList : List<XRCrossBandControl> { public void AddRange(XRCrossBandControl[] items) { base.AddRange(items); } }
        public void BeginInit() { }
        public void EndInit() { }
        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }

        /// <summary>The text of the created document, one line per printed control or table row.</summary>
        public IList<string> DocumentLines { get; private set; } = new List<string>();

        /// <summary>Creates the document; the report's printing system holds it too (SaveDocument, Print of PrintingSystem).</summary>
        public void CreateDocument() { DocumentLines = new ReportDocument(this).Create(); PrintingSystem.Lines.Clear(); PrintingSystem.Lines.AddRange(DocumentLines); }
        public void CreateDocument(bool buildPagesInBackground) { CreateDocument(); }

        /// <summary>The printing system of the report; LoadDocument puts a saved document's lines in it.</summary>
        public DevExpress.XtraPrinting.PrintingSystem PrintingSystem { get; } = new DevExpress.XtraPrinting.PrintingSystem();
        /// <summary>The file the layout was loaded from (LoadLayout).</summary>
        public string SourceUrl { get; set; }
        /// <summary>Saves the created document (its printed lines); PrintingSystem.LoadDocument reads it back.</summary>
        public void SaveDocument(string path) { Export(path); }

        private void Export(string path)
        {
            using (var f = System.IO.File.Create(path)) Export(f);
        }
        /// <summary>The created document's lines (those its printing system holds, or a new document's).</summary>
        private IList<string> Document()
        {
            if (DocumentLines.Count == 0 && PrintingSystem.Lines.Count > 0) DocumentLines = new List<string>(PrintingSystem.Lines);
            if (DocumentLines.Count == 0) CreateDocument();
            return DocumentLines;
        }
        private void Export(System.IO.Stream stream)
        {
            var w = new System.IO.StreamWriter(stream);
            foreach (var l in Document()) w.WriteLine(l);
            w.Flush();
        }
        private void ExportPdf(System.IO.Stream stream, DevExpress.XtraPrinting.PdfExportOptions options)
        {
            DevExpress.XtraPrinting.Native.PdfLines.Write(Document(), stream, options == null ? null : options.DocumentOptions.Title);
        }
        public void ExportToPdf(string path) { ExportToPdf(path, null); }
        public void ExportToPdf(System.IO.Stream stream) { ExportPdf(stream, null); }
        public void ExportToPdf(string path, DevExpress.XtraPrinting.PdfExportOptions options) { using (var f = System.IO.File.Create(path)) ExportPdf(f, options); }
        public void ExportToDocx(string path) { Export(path); }
        public void ExportToDocx(System.IO.Stream stream) { Export(stream); }
        public void ExportToText(string path) { Export(path); }
        public void ExportToText(System.IO.Stream stream) { Export(stream); }

        /// <summary>Writes the bands and controls (names, types, texts and expressions) as XML.</summary>
        public void SaveLayoutToXml(string path) { ReportLayout.Save(this).Save(path); }
        public void SaveLayoutToXml(System.IO.Stream stream) { ReportLayout.Save(this).Save(stream); }
        /// <summary>Reads XML written by SaveLayoutToXml: the controls found by name take the stored texts and expressions;
        /// others are made of their type, the data source takes the layout's queries (ReportLayout.Load).</summary>
        public void LoadLayoutFromXml(string path) { ReportLayout.Load(this, System.Xml.Linq.XDocument.Load(path)); }
        public void LoadLayoutFromXml(System.IO.Stream stream) { ReportLayout.Load(this, System.Xml.Linq.XDocument.Load(stream)); }
        /// <summary>Loads an XML layout. A layout in code form (older .repx, C# source) is not compiled by the stand-in:
        /// the report keeps its own bands; SourceUrl names the file either way.</summary>
        public void LoadLayout(string path)
        {
            SourceUrl = path;
            if (System.IO.File.ReadAllText(path).TrimStart().StartsWith("<")) LoadLayoutFromXml(path);
        }
        public void LoadLayout(System.IO.Stream stream) { LoadLayoutFromXml(stream); }
        public void SaveLayout(string path) { SaveLayoutToXml(path); }

        public class ComponentList : List<IComponent> { public void AddRange(IComponent[] items) { base.AddRange(items); } }
    }
}
