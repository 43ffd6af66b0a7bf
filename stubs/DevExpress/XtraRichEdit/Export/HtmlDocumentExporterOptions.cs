// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.Export.HtmlDocumentExporterOptions.
namespace DevExpress.XtraRichEdit.Export
{
    /// <summary>Options of the HTML export: the encoding written in its header.</summary>
    public class HtmlDocumentExporterOptions
    {
        public System.Text.Encoding Encoding { get; set; } = System.Text.Encoding.UTF8;
        public bool EmbedImages { get; set; }
        public DevExpress.XtraRichEdit.Export.Html.CssPropertiesExportType CssPropertiesExportType { get; set; }
        public DevExpress.XtraRichEdit.Export.Html.ExportRootTag ExportRootTag { get; set; }
    }
}
