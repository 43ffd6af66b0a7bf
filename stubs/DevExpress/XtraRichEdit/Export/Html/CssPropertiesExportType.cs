// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.Export.Html.CssPropertiesExportType.
namespace DevExpress.XtraRichEdit.Export.Html
{
    public enum CssPropertiesExportType { Style, Link, Inline }
}
