// Stand-in for the DevExpress library: DevExpress.XtraPdfViewer.PdfAnnotationChangedEventArgs.
namespace DevExpress.XtraPdfViewer
{
    public class PdfAnnotationChangedEventArgs : System.EventArgs
    {
    }
}
