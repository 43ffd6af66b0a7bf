// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.Gallery.GalleryItemAutoSizeMode.
namespace DevExpress.XtraBars.Ribbon.Gallery
{
    public enum GalleryItemAutoSizeMode { Default, None, Vertical, Horizontal, Both }
}
