// Stand-in for the DevExpress library: DevExpress.XtraPdfViewer.Bars.PdfZoom200CheckItem.
namespace DevExpress.XtraPdfViewer.Bars
{
    /// <summary>A viewer check bar item; the stand-in viewer renders no pages, so it only keeps Checked and raises ItemClick.</summary>
    public class PdfZoom200CheckItem : DevExpress.XtraBars.BarCheckItem
    {
    }
}
