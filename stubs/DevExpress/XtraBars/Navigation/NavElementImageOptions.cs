// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.NavElementImageOptions.
using DevExpress.Utils.Svg;

namespace DevExpress.XtraBars.Navigation
{
    public class NavElementImageOptions
    {
        public NavButtonAlignment Alignment { get; set; }
        public SvgImage SvgImage { get; set; }
    }
}
