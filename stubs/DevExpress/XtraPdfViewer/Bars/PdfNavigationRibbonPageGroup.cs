// Stand-in for the DevExpress library: DevExpress.XtraPdfViewer.Bars.PdfNavigationRibbonPageGroup.
namespace DevExpress.XtraPdfViewer.Bars
{
    /// <summary>A ribbon page group of the viewer's items.</summary>
    public class PdfNavigationRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
