// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.GalleryItem.
namespace DevExpress.XtraBars.Ribbon
{
    /// <summary>One picture of a gallery: caption, image, check state and the value it stands for.</summary>
    public class GalleryItem
    {
        public string Caption { get; set; } = "";
        public bool Checked { get; set; }
        public DevExpress.Utils.ImageOptions ImageOptions { get; } = new DevExpress.Utils.ImageOptions();
        public DevExpress.Utils.SuperToolTip SuperTip { get; set; }
        public object Tag { get; set; }
        public object Value { get; set; }
    }
}
