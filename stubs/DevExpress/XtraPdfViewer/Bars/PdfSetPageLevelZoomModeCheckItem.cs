// Stand-in for the DevExpress library: DevExpress.XtraPdfViewer.Bars.PdfSetPageLevelZoomModeCheckItem.
namespace DevExpress.XtraPdfViewer.Bars
{
    /// <summary>A viewer check bar item; the stand-in viewer renders no pages, so it only keeps Checked and raises ItemClick.</summary>
    public class PdfSetPageLevelZoomModeCheckItem : DevExpress.XtraBars.BarCheckItem
    {
    }
}
