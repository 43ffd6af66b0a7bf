/*
 * SVG palette that paints every element in one colour. Each GetColor overload ignores its default
 * or style argument and returns the stored colour. Opacity always reads 1.0 and ignores writes.
 * Equality, hashing and cloning all go by that colour, so two palettes with the same colour
 * compare equal.
 */
using DevExpress.Utils.Design;
using System.Drawing;
namespace DevExpress.XtraSplashScreen
{
    class OverlayLoadingColorPalette : ISvgPaletteProvider
    {
        readonly Color color;
        public OverlayLoadingColorPalette(Color color) {
            this.color = color;
        }
        double ISvgPaletteProvider.Opacity {
            get {
                return 1.0;
            }
            set {
            }
        }
        public Color Color { get => color; }
        Color ISvgPaletteProvider.GetColor(Color defaultColor) {
            return Color;
        }
        Color ISvgPaletteProvider.GetColor(string defaultColor) {
            return Color;
        }
        Color ISvgPaletteProvider.GetColorByStyleName(string style, string defaultColor, object tag) {
            return Color;
        }
        ISvgPaletteProvider ISvgPaletteProvider.Clone() {
            return new OverlayLoadingColorPalette(Color);
        }
        bool ISvgPaletteProvider.Equals(ISvgPaletteProvider obj) {
            OverlayLoadingColorPalette provider = obj as OverlayLoadingColorPalette;
            if (provider != null)
                return Color.Equals(provider.Color);
            return false;
        }
        int ISvgPaletteProvider.GetHashCode() {
            return Color.GetHashCode();
        }
    }
}
