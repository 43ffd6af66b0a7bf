// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.Export.Html.ExportRootTag.
namespace DevExpress.XtraRichEdit.Export.Html
{
    /// <summary>The outermost tag of an HTML export (the stand-in always writes a whole html document).</summary>
    public enum ExportRootTag { Html, Body }
}
