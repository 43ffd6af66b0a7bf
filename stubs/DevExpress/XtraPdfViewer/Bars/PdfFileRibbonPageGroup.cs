// Stand-in for the DevExpress library: DevExpress.XtraPdfViewer.Bars.PdfFileRibbonPageGroup.
namespace DevExpress.XtraPdfViewer.Bars
{
    /// <summary>A ribbon page group of the viewer's items.</summary>
    public class PdfFileRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
