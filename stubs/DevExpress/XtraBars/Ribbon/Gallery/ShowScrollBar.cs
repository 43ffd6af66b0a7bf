// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.Gallery.ShowScrollBar.
namespace DevExpress.XtraBars.Ribbon.Gallery
{
    public enum ShowScrollBar { Hide, Show, Auto }
}
