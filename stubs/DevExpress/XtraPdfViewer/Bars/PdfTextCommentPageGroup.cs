// Stand-in for the DevExpress library: DevExpress.XtraPdfViewer.Bars.PdfTextCommentPageGroup.
namespace DevExpress.XtraPdfViewer.Bars
{
    /// <summary>A ribbon page group of the viewer's items.</summary>
    public class PdfTextCommentPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
