// Stand-in for the DevExpress library: DevExpress.Utils.Svg.SvgPaletteHelper.
namespace DevExpress.Utils.Svg
{
    public static class SvgPaletteHelper
    {
        public static SvgPalette GetSvgPalette(DevExpress.LookAndFeel.UserLookAndFeel lookAndFeel, DevExpress.Utils.Drawing.ObjectState state) => new SvgPalette();
    }
}
