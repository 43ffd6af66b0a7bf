/*
 * Skin info for a tab page's client area whose tint color is passed straight to its constructor.
 */
using System.Drawing;
using DevExpress.Skins;
using DevExpress.XtraTab.ViewInfo;
namespace DevExpress.XtraTab.Drawing {
	public class SkinPageClientObjectInfo : ColoredTabSkinElementInfo {
		public SkinPageClientObjectInfo(SkinElement element, Rectangle bounds, Color color)
			: base(element, bounds) {
			colorCore = color;
		}
		/// <summary>
		/// Returns the page's painted back color unchanged.
		/// </summary>
		public static Color CalcColor(BaseTabPageViewInfo pInfo) {
			return pInfo.PaintAppearance.BackColor;
		}
	}
}
