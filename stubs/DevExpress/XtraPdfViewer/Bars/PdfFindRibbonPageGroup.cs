// Stand-in for the DevExpress library: DevExpress.XtraPdfViewer.Bars.PdfFindRibbonPageGroup.
namespace DevExpress.XtraPdfViewer.Bars
{
    /// <summary>A ribbon page group of the viewer's items.</summary>
    public class PdfFindRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
