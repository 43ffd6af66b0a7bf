// Stand-in for the DevExpress library: DevExpress.XtraPdfViewer.Bars.PdfExactZoomListBarSubItem.
namespace DevExpress.XtraPdfViewer.Bars
{
    /// <summary>A viewer sub-menu bar item.</summary>
    public class PdfExactZoomListBarSubItem : DevExpress.XtraBars.BarSubItem
    {
    }
}
