// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.GalleryDropDown.
using System.ComponentModel;

namespace DevExpress.XtraBars.Ribbon
{
    /// <summary>A drop-down menu showing a gallery.</summary>
    public class GalleryDropDown : PopupMenu
    {
        public GalleryDropDown() { }
        public GalleryDropDown(IContainer container) : base(container) { }
        public InRibbonGallery Gallery { get; } = new InRibbonGallery();
    }
}
