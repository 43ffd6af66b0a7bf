// Stand-in for the DevExpress library: DevExpress.XtraPdfViewer.Bars.PdfSetPageNumberBarItem.
namespace DevExpress.XtraPdfViewer.Bars
{
    public class PdfSetPageNumberBarItem : DevExpress.XtraBars.BarEditItem
    {
    }
}
