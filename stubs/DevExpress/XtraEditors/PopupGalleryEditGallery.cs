// Stand-in for the DevExpress library: DevExpress.XtraEditors.PopupGalleryEditGallery.
namespace DevExpress.XtraEditors
{
    /// <summary>The gallery of a popup gallery editor: its groups and layout settings.</summary>
    public class PopupGalleryEditGallery : DevExpress.XtraBars.Ribbon.InRibbonGallery
    {
        public bool AutoFitColumns { get; set; } = true;
        public bool FixedImageSize { get; set; } = true;
        public bool StretchItems { get; set; }
        public DevExpress.Utils.Locations ItemImageLocation { get; set; }
        /// <summary>Where an item's image sits in its cell (an ImageLayoutMode value).</summary>
        public object ItemImageLayout { get; set; }
    }
}
