// Stand-in for the DevExpress library: DevExpress.XtraPdfViewer.PdfZoomMode.
namespace DevExpress.XtraPdfViewer
{
    public enum PdfZoomMode { Custom, ActualSize, PageLevel, FitToWidth, FitToVisible }
}
