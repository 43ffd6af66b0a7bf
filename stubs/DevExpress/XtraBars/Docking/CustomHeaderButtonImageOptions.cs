// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking.CustomHeaderButtonImageOptions.
namespace DevExpress.XtraBars.Docking
{
    public class CustomHeaderButtonImageOptions : DevExpress.Utils.ImageOptions { }
}
