/*
 * Holds culture, UI culture, skin and palette names as one immutable value. Each is set once by
 * the constructor, without validation, so nulls pass through, and exposed through a getter-only
 * property.
 */
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Localization;

namespace DevExpress.XtraSplashScreen {
    internal sealed class ThreadParameters {
        public ThreadParameters(string culture, string cultureUI, string skinName, string paletteName) {
            Culture = culture;
            CultureUI = cultureUI;
            SkinName = skinName;
            PaletteName = paletteName;
        }
        public string Culture { get; }
        public string CultureUI { get; }
        public string SkinName { get; }
        public string PaletteName { get; }
    }
}
