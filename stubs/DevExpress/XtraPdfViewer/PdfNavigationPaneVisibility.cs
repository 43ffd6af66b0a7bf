// Stand-in for the DevExpress library: DevExpress.XtraPdfViewer.PdfNavigationPaneVisibility.
namespace DevExpress.XtraPdfViewer
{
    public enum PdfNavigationPaneVisibility { Default, Visible, Hidden, Collapsed, Expanded }
}
