// Stand-in for the DevExpress library: DevExpress.XtraPdfViewer.PdfAnnotationGotFocusEventArgs.
namespace DevExpress.XtraPdfViewer
{
    public class PdfAnnotationGotFocusEventArgs : System.EventArgs
    {
    }
}
