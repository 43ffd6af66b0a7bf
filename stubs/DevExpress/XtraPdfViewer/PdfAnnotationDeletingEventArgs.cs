// Stand-in for the DevExpress library: DevExpress.XtraPdfViewer.PdfAnnotationDeletingEventArgs.
namespace DevExpress.XtraPdfViewer
{
    public class PdfAnnotationDeletingEventArgs : System.ComponentModel.CancelEventArgs
    {
    }
}
