// Stand-in for the DevExpress library: DevExpress.XtraPdfViewer.PdfAnnotationCreatingEventArgs.
namespace DevExpress.XtraPdfViewer
{
    public class PdfAnnotationCreatingEventArgs : System.EventArgs
    {
    }
}
