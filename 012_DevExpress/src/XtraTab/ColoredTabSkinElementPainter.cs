/*
 * Draws a tab skin element and can paint it once more with a substitute image.
 */
using DevExpress.Skins;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors;
using System.Drawing;
namespace DevExpress.XtraTab {
    internal static class ColoredTabSkinElementPainter {
        public static void Draw(GraphicsCache cache, SkinElementInfo info, Image img) {
            if(img != null) {
                int ClipSize = info.Element.Properties.GetInteger(TabSkinProperties.ColoredTabClipMargin);
                System.Drawing.Drawing2D.GraphicsState state = null;
                // With a positive margin the element is drawn normally first. The image pass is
                // then clipped out of an inner rectangle, inset by the margin on the left, top and
                // right and reaching the bottom edge. For example, bounds (0,0,100,30) with margin
                // 2 exclude (2,2,96,28), so the image shows only in a 2-pixel band on the left,
                // top and right.
                if(ClipSize > 0) {
                    state = cache.Graphics.Save();
                    ObjectPainter.DrawObject(cache, SkinElementPainter.Default, info);
                    Rectangle clipRect = new Rectangle(info.Bounds.Left + ClipSize, info.Bounds.Top + ClipSize, info.Bounds.Width - (ClipSize * 2), info.Bounds.Height - ClipSize);
                    cache.Graphics.ExcludeClip(clipRect);
                }
                // The element's image and its solid-color setting are swapped out only for this
                // pass, then restored so that later draws of the shared element are unaffected.
                Image img2 = info.GetActualImage();
                info.SetActualImage(img, true);
                bool solidColors = info.Element.ActualInfo.UseSolidColors;
                info.Element.ActualInfo.UseSolidColors = false;
                ObjectPainter.DrawObject(cache, SkinElementPainter.Default, info);
                info.SetActualImage(img2, false);
                info.Element.ActualInfo.UseSolidColors = solidColors;
                // The state is saved only when clipping was applied, so only then is the graphics
                // clip restored.
                if(state != null) cache.Graphics.Restore(state);
            }
            else 
                ObjectPainter.DrawObject(cache, SkinElementPainter.Default, info);
        }
    }
}
