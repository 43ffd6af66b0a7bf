/*
 * Supplies the "TabPane" view of a skinned tab control. It builds the view info, painter and
 * header view info for that view, and takes default header colors from the navigation pane skin.
 * RegisterDefaultAppearances lets the base class fill the appearance table first, then replaces
 * the fore colors of the hot-tracked and pressed header entries.
 */
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.XtraTab.Drawing;
using DevExpress.XtraTab.ViewInfo;
using System.Collections;
using System.Drawing;

namespace DevExpress.XtraTab.Registrator {
    public class TabPaneSkinViewInfoRegistrator : SkinViewInfoRegistrator {
        public override string ViewName { get { return "TabPane"; } }
        public override BaseTabControlViewInfo CreateViewInfo(IXtraTab tabControl) {
            return new TabPaneSkinTabControlViewInfo(tabControl);
        }
        public override BaseTabPainter CreatePainter(IXtraTab tabControl) {
            return new TabPaneSkinTabPainter(tabControl);
        }
        public override BaseTabHeaderViewInfo CreateHeaderViewInfo(BaseTabControlViewInfo viewInfo) {
            return new TabPaneSkinTabHeaderViewInfo(viewInfo);
        }
        /// <summary>
        /// Because this is virtual, a derived registrator can change which skin the header colors
        /// are read from.
        /// </summary>
        protected virtual Skin GetNavigationPaneSkin(ISkinProvider skinProvider) {
            return NavigationPaneSkins.GetSkin(skinProvider);
        }
        protected internal override void RegisterDefaultAppearances(IXtraTab tabControl, Hashtable appearances) {
            // The base call must run first, because the two lookups below read entries it stores.
            base.RegisterDefaultAppearances(tabControl, appearances);
            Skin skin = GetNavigationPaneSkin(tabControl.LookAndFeel);
            // Each entry's current fore color is passed on as the fallback, so a skin without
            // these colors keeps the base default.
            AppearanceDefault headerHotTracked = (AppearanceDefault)appearances[TabPageAppearance.PageHeaderHotTracked];
            headerHotTracked.ForeColor = GetSkinHotColor(skin, headerHotTracked.ForeColor);
            AppearanceDefault headerPressed = (AppearanceDefault)appearances[TabPageAppearance.PageHeaderPressed];
            headerPressed.ForeColor = GetSkinPressedColor(skin, headerPressed.ForeColor);
        }
        protected virtual Color GetSkinHotColor(Skin navigationPaneSkin, Color defaultColor) {
            // Lookup order: the skin's named color, then the fore color of the tab pane button
            // element, then the given default.
            if(navigationPaneSkin.Colors.Contains(NavigationPaneSkins.TabPaneButtonHotColor)) {
                return navigationPaneSkin.Colors.GetColor(NavigationPaneSkins.TabPaneButtonHotColor, defaultColor);
            }
            SkinElement glyphs = navigationPaneSkin[NavigationPaneSkins.SkinTabPaneButton];
            if(glyphs == null) return defaultColor;
            return glyphs.Color.GetForeColor();
        }
        /// <summary>
        /// Same order as GetSkinHotColor, but with the pressed-state color name.
        /// </summary>
        protected virtual Color GetSkinPressedColor(Skin navigationPaneSkin, Color defaultColor) {
            if(navigationPaneSkin.Colors.Contains(NavigationPaneSkins.TabPaneButtonPressedColor)) {
                return navigationPaneSkin.Colors.GetColor(NavigationPaneSkins.TabPaneButtonPressedColor, defaultColor);
            }
            SkinElement glyphs = navigationPaneSkin[NavigationPaneSkins.SkinTabPaneButton];
            if(glyphs == null) return defaultColor;
            return glyphs.Color.GetForeColor();
        }
    }
}
