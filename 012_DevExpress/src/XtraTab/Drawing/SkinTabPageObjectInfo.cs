/*
 * Skin info for one tab header, built from a page's view info. It copies the page's paint
 * appearance and state and derives the header tint through CalcColor. The header side starts as
 * Top and is set afterwards; the painter reads it to rotate the drawing.
 */
using System.Drawing;
using DevExpress.Skins;
using DevExpress.XtraTab.ViewInfo;
namespace DevExpress.XtraTab.Drawing {
	public class SkinTabPageObjectInfo : ColoredTabSkinElementInfo {
		TabHeaderLocation headerLocation;
		DevExpress.Utils.AppearanceObject appearance;
		BaseTabPageViewInfo pageViewInfo;
		public SkinTabPageObjectInfo(SkinElement element, BaseTabPageViewInfo pInfo)
			: base(element, pInfo.Bounds) {
			headerLocation = TabHeaderLocation.Top;
			this.appearance = pInfo.PaintAppearance;
			// Computed before State is assigned; CalcColor reads the page state directly from
			// pInfo.
			this.colorCore = CalcColor(pInfo);
			this.pageViewInfo = pInfo;
			this.State = pInfo.PageState;
		}
		public BaseTabPageViewInfo PageViewInfo { get { return pageViewInfo; } }
		public DevExpress.Utils.AppearanceObject Appearance { get { return appearance; } }
		public TabHeaderLocation HeaderLocation {
			get { return headerLocation; }
			set { this.headerLocation = value; }
		}
		public static Color CalcColor(BaseTabPageViewInfo pInfo) {
			Color res = pInfo.PaintAppearance.GetBackColor(pInfo.Page.TabControl.LookAndFeel);
			// Selected is tested as a flag. When neither the control's nor the page's
			// active-header appearance sets a back color, the tint is dropped and Color returns
			// null. A missing page Appearance counts as unset.
			if ((pInfo.PageState & DevExpress.Utils.Drawing.ObjectState.Selected) != 0 && pInfo.ViewInfo != null) {
				Color viewSelected = pInfo.ViewInfo.Properties.AppearancePage.HeaderActive.GetBackColor(pInfo.Page.TabControl.LookAndFeel);
				Color pageSelected = pInfo.Page.Appearance != null 
					? pInfo.Page.Appearance.HeaderActive.GetBackColor(pInfo.Page.TabControl.LookAndFeel) 
					: System.Drawing.Color.Empty;
				if (IsEmptyOrTransparent(viewSelected) && IsEmptyOrTransparent(pageSelected))
					res = System.Drawing.Color.Empty;
			}
			// Hot must be the exact state rather than a flag, so Hot combined with another flag
			// keeps the plain back color.
			if (pInfo.PageState == DevExpress.Utils.Drawing.ObjectState.Hot && pInfo.ViewInfo != null) {
				Color viewHot = pInfo.ViewInfo.Properties.AppearancePage.HeaderHotTracked.GetBackColor(pInfo.Page.TabControl.LookAndFeel);
				Color pageHot = pInfo.Page.Appearance != null 
					? pInfo.Page.Appearance.HeaderHotTracked.GetBackColor(pInfo.Page.TabControl.LookAndFeel) 
					: System.Drawing.Color.Empty;
				if (IsEmptyOrTransparent(viewHot) && IsEmptyOrTransparent(pageHot)) res = System.Drawing.Color.Empty;
			}
			return res;
		}
	}
}
