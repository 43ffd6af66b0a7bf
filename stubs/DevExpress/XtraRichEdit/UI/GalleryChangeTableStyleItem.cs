// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.GalleryChangeTableStyleItem.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>A rich-edit gallery bar item; it keeps its gallery and raises its events.</summary>
    public class GalleryChangeTableStyleItem : DevExpress.XtraBars.RibbonGalleryBarItem
    {
    }
}
