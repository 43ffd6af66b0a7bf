// Stand-in for the DevExpress library: DevExpress.XtraPdfViewer.Bars.PdfZoomRibbonPageGroup.
namespace DevExpress.XtraPdfViewer.Bars
{
    /// <summary>A ribbon page group of the viewer's items.</summary>
    public class PdfZoomRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
