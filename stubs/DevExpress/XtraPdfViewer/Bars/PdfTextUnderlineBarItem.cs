// Stand-in for the DevExpress library: DevExpress.XtraPdfViewer.Bars.PdfTextUnderlineBarItem.
namespace DevExpress.XtraPdfViewer.Bars
{
    /// <summary>A viewer bar item; the stand-in viewer renders no pages, so it only raises ItemClick.</summary>
    public class PdfTextUnderlineBarItem : DevExpress.XtraBars.BarButtonItem
    {
    }
}
