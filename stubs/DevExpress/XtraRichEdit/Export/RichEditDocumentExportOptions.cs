// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.Export.RichEditDocumentExportOptions.
namespace DevExpress.XtraRichEdit.Export
{
    /// <summary>The export settings of a rich edit control or document server, per format.</summary>
    public class RichEditDocumentExportOptions
    {
        [System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)]
        public HtmlDocumentExporterOptions Html { get; } = new HtmlDocumentExporterOptions();
    }
}
