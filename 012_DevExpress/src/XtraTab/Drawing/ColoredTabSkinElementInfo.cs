/*
 * Base for skin element infos that carry a tint color, which subclasses store in colorCore; Color
 * reports null when that color is empty or transparent.
 */
using System.Drawing;
using DevExpress.Skins;
namespace DevExpress.XtraTab.Drawing {
	public abstract class ColoredTabSkinElementInfo : SkinElementInfo {
		protected Color colorCore;
		protected ColoredTabSkinElementInfo(SkinElement element, Rectangle bounds)
			: base(element, bounds) {
		}
		public Color? Color {
			get { return IsEmptyOrTransparent(colorCore) ? null : (Color?)colorCore; }
		}
		public static bool IsEmptyOrTransparent(Color color) {
			return color.IsEmpty || color == System.Drawing.Color.Transparent;
		}
	}
}
