// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.GalleryChangeStyleItem.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>A rich-edit gallery bar item; it keeps its gallery and raises its events.</summary>
    public class GalleryChangeStyleItem : DevExpress.XtraBars.RibbonGalleryBarItem
    {
    }
}
