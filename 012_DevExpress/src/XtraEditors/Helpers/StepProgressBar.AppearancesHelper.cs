/*
 * Returns the first color in the list that is not Color.Empty, or the default when every entry is
 * empty or none are given.
 */
using System.Drawing;
using DevExpress.Utils;

namespace DevExpress.XtraEditors.Helpers {
    internal static class StepProgressBarAppearanceHelper {
        public static Color CombineColors(Color defaultColor, params Color[] colors) {
            foreach(Color c in colors) {
                if(c != Color.Empty) return c;
            }
            return defaultColor;
        }
    }
}
