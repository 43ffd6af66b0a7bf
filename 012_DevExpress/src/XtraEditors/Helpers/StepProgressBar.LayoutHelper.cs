/*
 * Layout arithmetic for the step progress bar. It sums sizes with indents between them, takes
 * maxima, aligns parity for centering, measures text across several appearances, shrinks two
 * halves toward their minimums to fit a width, and measures the transparent margins of bitmaps.
 */
using System;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.DirectXPaint.Svg;

namespace DevExpress.XtraEditors.Helpers {
    internal static class StepProgressBarLayoutHelper {

        /// <summary>
        /// Adds one indent between each pair of positive values, so zero or negative values add no
        /// gap. For example, values 10, 0, 20 with indent 4 give a sum of 30 plus one gap, which is
        /// 34.
        /// </summary>
        public static int ApplyIndent(int indent, params int[] values) {
            int result = values.Sum();
            result += Math.Max(0, values.Where(x => x > 0).Count() - 1) * indent;
            return result;
        }
        /// <summary>
        /// Enumerable.Max throws on an empty argument list.
        /// </summary>
        public static int GetMaxSize(params int[] values) {
            return values.Max();
        }
        /// <summary>
        /// Starts from Size.Empty, so an empty list gives 0x0 and negative dimensions are clamped
        /// to 0.
        /// </summary>
        public static Size GetMaxSize(params Size[] sizes) {
            Size result = Size.Empty;
            foreach(Size size in sizes) {
                result.Width = Math.Max(result.Width, size.Width);
                result.Height = Math.Max(result.Height, size.Height);
            }
            return result;
        }

        /// <summary>
        /// Each dimension of the secondary size that differs in parity from the main size is
        /// reduced by one, so the difference can be split evenly. For example, main width 11 and
        /// secondary width 6 give 5, which leaves 3 pixels on each side.
        /// </summary>
        internal static Size GetSymmetrySize(Size mainSize, Size secondarySize) {
            if(!mainSize.Width.IsEven() && secondarySize.Width.IsEven() || mainSize.Width.IsEven() && !secondarySize.Width.IsEven())
                secondarySize.Width--;
            if(!mainSize.Height.IsEven() && secondarySize.Height.IsEven() || mainSize.Height.IsEven() && !secondarySize.Height.IsEven())
                secondarySize.Height--;
            return secondarySize;
        }

        static bool IsEven(this int @this) => (@this & 1) == 0;

        /// <summary>
        /// Null or empty text gives Size.Empty. Width and height are maxima taken independently, so
        /// they may come from different appearances, and an empty appearance list makes Max throw.
        /// </summary>
        public static Size GetMaxTextSize(GraphicsCache cache, string text, int width, params AppearanceObject[] appearances) {
            if (string.IsNullOrEmpty(text)) return Size.Empty;
            var textSizes = appearances.Select(app => app.CalcTextSize(cache, text, width).ToSize());
            return new Size(textSizes.Max(x => x.Width), textSizes.Max(x => x.Height));
        }

        /// <summary>
        /// The excess is half1 + half2 - contentWidth, and one pixel is removed per step. Each step
        /// takes it from the larger half, or from half2 on a tie, while that half is above its
        /// minimum, and otherwise from the other half. The loop returns early once both halves sit
        /// at their minimums. For example, halves 10 and 6 with minimums of 4 and width 12 give an
        /// excess of 4, and the result is (6, 6). An excess of zero or less returns the halves
        /// unchanged.
        /// </summary>
        public static Tuple<int, int> CalcCompactHalfs(int half1, int half2, int minHalf1, int minHalf2, int contentWidth) {
            int half = half1 + half2 - contentWidth;
            for(int i = 0; i < half; i++) {
                if(half1 > half2) {
                    if(minHalf1 < half1) half1--;
                    else if(minHalf2 < half2) half2--;
                    else return new Tuple<int, int>(half1, half2);
                } else {
                    if(minHalf2 < half2) half2--;
                    else if(minHalf1 < half1) half1--;
                    else return new Tuple<int, int>(half1, half2);
                }
            }
            return new Tuple<int, int>(half1, half2);
        }

        /// <summary>
        /// Each side counts whole rows or columns whose pixels all have zero alpha, scanning from
        /// that edge only up to about the middle.
        /// </summary>
        public static Padding GetImageContentPadding(Bitmap btm) {
            return new Padding(GetLeftImagePadding(btm), GetTopImagePadding(btm), GetRightImagePadding(btm), GetBottomImagePadding(btm));
        }

        /// <summary>
        /// Scans columns 0 to Width/2 - 1. For example, a fully transparent 10-pixel-wide image
        /// gives 5.
        /// </summary>
        static int GetLeftImagePadding(Bitmap btm) {
            int _padding = 0;
            int half = btm.Width / 2;
            for(int x = 0; x < half; x++) {
                for(int y = 0; y < btm.Height; y++) {
                    if(!PixelIsEmpty(btm, x, y)) return _padding;
                }
                _padding++;
            }
            return _padding;
        }
        /// <summary>
        /// Scans from the last column down to Width/2 + 1, so a fully transparent 10-pixel-wide
        /// image gives 4.
        /// </summary>
        static int GetRightImagePadding(Bitmap btm) {
            int _padding = 0;
            int half = btm.Width / 2;
            for(int x = btm.Width - 1; half < x; x--) {
                for(int y = 0; y < btm.Height; y++) {
                    if(!PixelIsEmpty(btm, x, y)) return _padding;
                }
                _padding++;
            }
            return _padding;
        }
        static int GetTopImagePadding(Bitmap btm) {
            int _padding = 0;
            int half = btm.Height / 2;
            for(int y = 0; y < half; y++) {
                for(int x = 0; x < btm.Width; x++) {
                    if(!PixelIsEmpty(btm, x, y)) return _padding;
                }
                _padding++;
            }
            return _padding;
        }
        static int GetBottomImagePadding(Bitmap btm) {
            int _padding = 0;
            int half = btm.Height / 2;
            for(int y = btm.Height - 1; half < y; y--) {
                for(int x = 0; x < btm.Width; x++) {
                    if(!PixelIsEmpty(btm, x, y)) return _padding;
                }
                _padding++;
            }
            return _padding;
        }

        /// <summary>
        /// Any pixel with zero alpha counts as empty regardless of its color. GetPixel is called
        /// once for each pixel scanned.
        /// </summary>
        static bool PixelIsEmpty(Bitmap btm, int x, int y) {
            return btm.GetPixel(x, y).A == 0;
        }
    }
}
