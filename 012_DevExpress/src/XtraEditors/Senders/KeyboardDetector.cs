/*
 * Queries the installed and current Windows input languages. A helper resolves a language's
 * culture and returns null when the culture is missing. One check reports whether both
 * right-to-left and left-to-right languages are installed, and two detectors compare the current
 * input language's LCID with fixed lists.
 */
using System.Globalization;
namespace DevExpress.XtraEditors.Senders {
    #region Keyboard presets
    static class InputLanguageExtension {
        internal static CultureInfo GetCultureIfExists(this System.Windows.Forms.InputLanguage language) {
            // Reading the culture can throw CultureNotFoundException; it is mapped to null so
            // callers can skip that language.
            try {
                return language.Culture;
            } catch(CultureNotFoundException) {
                return null;
            }
        }
        internal static bool HasRightToLeftInputLanguagesInstalled() {
            var installedLanguages = System.Windows.Forms.InputLanguage.InstalledInputLanguages;
            bool hasRightToLeftLanguage = false;
            bool hasLeftToRightLanguage = false;
            // Languages whose culture can't be resolved are ignored. A system with only
            // right-to-left languages returns false, because both flags must be set.
            for(int i = 0; i < installedLanguages.Count; i++) {
                var cultureInfo = InputLanguageExtension.GetCultureIfExists(installedLanguages[i]);
                if(cultureInfo == null) continue;
                if(cultureInfo.TextInfo.IsRightToLeft)
                    hasRightToLeftLanguage = true;
                else
                    hasLeftToRightLanguage = true;
            }
            return hasLeftToRightLanguage && hasRightToLeftLanguage;
        }
    }
    public class FrenchKeyboardDetector {
        public static bool IsFrenchKeyboard {
            get {
                var cultureInfo = InputLanguageExtension.GetCultureIfExists(System.Windows.Forms.InputLanguage.CurrentInputLanguage);
                // An unresolved culture counts as no match.
                if(cultureInfo == null) return false;
                // Returns true only for the four listed LCID values; any other current input
                // language gives false.
                switch(cultureInfo.LCID) {
                    case 1036:
                    case 2060:
                    case 5132:
                    case 6156:
                        return true;
                }
                return false;
            }
        }
    }
    public class SpanishKeyboardDetector {
        public static bool IsSpanishKeyboard {
            get {
                var cultureInfo = InputLanguageExtension.GetCultureIfExists(System.Windows.Forms.InputLanguage.CurrentInputLanguage);
                // An unresolved culture counts as no match.
                if(cultureInfo == null) return false;
                // Returns true only when the LCID is one of the twenty-one listed values.
                switch(cultureInfo.LCID) {
                    case 1034:
                    case 2058:
                    case 3082:
                    case 4106:
                    case 5130:
                    case 7178:
                    case 8202:
                    case 9226:
                    case 10250:
                    case 11274:
                    case 12298:
                    case 13322:
                    case 14346:
                    case 15370:
                    case 16394:
                    case 17418:
                    case 18442:
                    case 19466:
                    case 20490:
                    case 21514:
                    case 22538:
                        return true;
                }
                return false;
            }
        }
    }
    #endregion
}
