// Stand-in for the DevExpress library: DevExpress.XtraPdfViewer.Bars.PdfFileSaveAsBarItem.
namespace DevExpress.XtraPdfViewer.Bars
{
    public class PdfFileSaveAsBarItem : DevExpress.XtraBars.BarButtonItem
    {
    }
}
