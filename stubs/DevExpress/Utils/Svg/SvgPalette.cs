// Stand-in for the DevExpress library: DevExpress.Utils.Svg.SvgPalette.
namespace DevExpress.Utils.Svg
{
    /// <summary>Colours an SVG image is drawn with; the stand-in draws with the image's own colours.</summary>
    public class SvgPalette
    {
    }
}
