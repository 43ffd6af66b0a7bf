// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.RichEditMailMergeOptions.
namespace DevExpress.XtraRichEdit
{
    /// <summary>Mail merge settings; with ViewMergedData the document's Text reads merge fields as &lt;&lt;name&gt;&gt;.</summary>
    public class RichEditMailMergeOptions
    {
        public bool ViewMergedData { get; set; }
    }
}
