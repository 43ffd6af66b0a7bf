// Stand-in for the DevExpress library: DevExpress.XtraPdfViewer.PdfAnnotationCreatedEventArgs.
namespace DevExpress.XtraPdfViewer
{
    public class PdfAnnotationCreatedEventArgs : System.EventArgs
    {
    }
}
