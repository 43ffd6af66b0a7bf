// Stand-in for the DevExpress library: DevExpress.XtraPdfViewer.Bars.PdfRibbonPage.
namespace DevExpress.XtraPdfViewer.Bars
{
    /// <summary>A ribbon page of the viewer's items.</summary>
    public class PdfRibbonPage : DevExpress.XtraBars.Ribbon.RibbonPage
    {
    }
}
