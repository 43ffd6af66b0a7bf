/*
 * Blends two colors linearly by an opacity factor into an opaque color; the appearance overload
 * reads the back and fore colors from an AppearanceObject and forwards them.
 */
namespace DevExpress.XtraEditors.Controls {
    using System.Windows.Forms;
    using DevExpress.Utils;
    using System.Drawing;
    using DevExpress.XtraEditors.ViewInfo;
    using DevExpress.XtraEditors.Drawing;
    using DevExpress.XtraEditors.Registrator;
    using DevExpress.Data;
    using DevExpress.XtraEditors.Repository;
    using DevExpress.Utils.Drawing;

    internal static class ColorAnimationHelper {
        public static Color BlendColor(AppearanceObject appearance, float opacity) {
            return BlendColor(appearance.BackColor, appearance.ForeColor, opacity);
        }
        public static Color BlendColor(Color backColor, Color foreColor, float opacity) {
            // Each channel moves from the back value toward the fore value by opacity. For
            // example, back R 0, fore R 200 and opacity 0.25 give 50. Opacity 0 yields the back
            // color and 1 the fore color.
            byte r = (byte)(backColor.R + ((foreColor.R - backColor.R) * opacity));
            byte g = (byte) (backColor.G + ((foreColor.G - backColor.G) * opacity));
            byte b = (byte) (backColor.B + ((foreColor.B - backColor.B) * opacity));
            // The input colors' alpha is ignored, and the result is always fully opaque.
            return Color.FromArgb(255, r, g, b);
        }
    }
}
