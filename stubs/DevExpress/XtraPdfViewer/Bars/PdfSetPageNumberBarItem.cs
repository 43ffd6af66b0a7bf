// Stand-in for the DevExpress library: DevExpress.XtraPdfViewer.Bars.PdfSetPageNumberBarItem.
namespace DevExpress.XtraPdfViewer.Bars
{
    /// <summary>A viewer bar item; the stand-in viewer renders no pages, so it only raises ItemClick.</summary>
    public class PdfSetPageNumberBarItem : DevExpress.XtraBars.BarEditItem
    {
    }
}
