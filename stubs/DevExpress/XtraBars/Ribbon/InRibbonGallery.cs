// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.InRibbonGallery.
using System.Drawing;

namespace DevExpress.XtraBars.Ribbon
{
    /// <summary>A gallery's groups of items and its layout settings.</summary>
    public class InRibbonGallery
    {
        public GalleryItemGroupCollection Groups { get; } = new GalleryItemGroupCollection();
        public bool AllowHtmlText { get; set; }
        public int ColumnCount { get; set; }
        public int MinimumColumnCount { get; set; }
        public Size ImageSize { get; set; }
        public Gallery.ItemCheckMode ItemCheckMode { get; set; }
    }
}
