// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.GalleryChangeStyleItem.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>A rich-edit gallery bar item; it keeps its gallery and raises its events.</summary>
    public class GalleryChangeStyleItem : DevExpress.XtraBars.RibbonGalleryBarItem
    {
        public DevExpress.XtraBars.Ribbon.GalleryItem CurrentItem { get; set; }
        public DevExpress.XtraBars.BarItemLink DeleteItemLink { get; set; }
        public DevExpress.XtraBars.BarItemLink ModifyItemLink { get; set; }
        public DevExpress.XtraBars.BarItemLink NewItemLink { get; set; }
        public DevExpress.XtraBars.Ribbon.GalleryDropDown PopupGallery { get; set; }
    }
}
