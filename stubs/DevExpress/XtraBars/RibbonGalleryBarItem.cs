// Stand-in for the DevExpress library: DevExpress.XtraBars.RibbonGalleryBarItem.
namespace DevExpress.XtraBars
{
    /// <summary>A ribbon item holding a gallery of items (groups of checkable pictures).</summary>
    public class RibbonGalleryBarItem : BarItem
    {
        public DevExpress.XtraBars.Ribbon.InRibbonGallery Gallery { get; } = new DevExpress.XtraBars.Ribbon.InRibbonGallery();
    }
}
