// Stand-in for the DevExpress library: DevExpress.XtraPdfViewer.Bars.PdfCommentRibbonPage.
namespace DevExpress.XtraPdfViewer.Bars
{
    /// <summary>A ribbon page of the viewer's items.</summary>
    public class PdfCommentRibbonPage : DevExpress.XtraBars.Ribbon.RibbonPage
    {
    }
}
