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
        public bool AllowFilter { get; set; } = true;
        public Gallery.ShowScrollBar ShowScrollBar { get; set; }
        public bool DrawImageBackground { get; set; } = true;
        public Gallery.GalleryItemAutoSizeMode ItemAutoSizeMode { get; set; }
        public Size ItemSize { get; set; }
        public int RowCount { get; set; }
        public bool ShowItemText { get; set; }
        public bool ShowGroupCaption { get; set; }
        /// <summary>A DevExpress.Utils.Drawing.ImageLayoutMode (that namespace stands in the assembly of stubs/DevExpress.Drawing).</summary>
        public System.Enum ItemImageLayout { get; set; }
    }
}
