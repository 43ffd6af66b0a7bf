// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.GalleryItemGroup.
namespace DevExpress.XtraBars.Ribbon
{
    public class GalleryItemGroup
    {
        public string Caption { get; set; } = "";
        public GalleryItemCollection Items { get; } = new GalleryItemCollection();
    }
}
