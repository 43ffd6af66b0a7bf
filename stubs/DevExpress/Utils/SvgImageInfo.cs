// Stand-in for the DevExpress library: DevExpress.Utils.SvgImageInfo (the entry type of an SVG image collection).
namespace DevExpress.Utils
{
    public class SvgImageInfo
    {
    }
}
