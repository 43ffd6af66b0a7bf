// Stand-in for the DevExpress library: DevExpress.XtraPdfViewer.Bars.PdfFindRibbonPageGroup.
namespace DevExpress.XtraPdfViewer.Bars
{
    public class PdfFindRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
