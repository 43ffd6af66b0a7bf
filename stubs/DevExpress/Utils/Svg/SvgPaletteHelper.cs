// Stand-in for the DevExpress library: DevExpress.Utils.Svg.SvgPaletteHelper.
namespace DevExpress.Utils.Svg
{
    public static class SvgPaletteHelper
    {
        /// <summary>The palette of the look and feel in its normal state.</summary>
        public static SvgPalette GetSvgPalette(DevExpress.LookAndFeel.UserLookAndFeel lookAndFeel) => new SvgPalette();
    }
}
