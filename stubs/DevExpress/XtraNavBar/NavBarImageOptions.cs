// Stand-in for the DevExpress library: DevExpress.XtraNavBar.NavBarImageOptions.
namespace DevExpress.XtraNavBar
{
    /// <summary>The images of a navigation bar element: small and large (kept; the stand-in draws no group headers).</summary>
    public class NavBarImageOptions : DevExpress.Utils.ImageOptions
    {
        public System.Drawing.Image SmallImage { get; set; }
        public System.Drawing.Image LargeImage { get; set; }
        public System.Drawing.Size SmallImageSize { get; set; }
        public System.Drawing.Size LargeImageSize { get; set; }
    }
}
