/*
 * Paints one frame of the overlay: a translucent fill in the resolved back color and, while the
 * wait animation runs, the image drawn by the animation helper. Draw gives a custom painter from
 * the options a context holding the default steps, and then calls the context's DefaultDraw.
 * OverlayLayeredWindowObjectInfoArgs carries the cache, bounds and helper fixed at creation, and
 * reads the colors, image and layout live from the view info.
 */
using System.Drawing;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Skins;
using System.Windows.Forms;

namespace DevExpress.XtraSplashScreen {
    public class OverlayLayeredWindowPainter {
        public void Draw(OverlayLayeredWindowObjectInfoArgs drawArgs) {
            OverlayWindowCustomDrawContext customDrawContext = new OverlayWindowCustomDrawContext(DrawCore, DrawBackgroundCore, DrawImageCore, drawArgs);
            // The custom painter draws first, and DefaultDraw is then called on the context
            // whether or not a custom painter exists.
            if(drawArgs.ViewInfo.CustomPainter != null)
                drawArgs.ViewInfo.CustomPainter.Draw(customDrawContext);
            customDrawContext.DefaultDraw();
        }

        protected virtual void DrawCore(OverlayLayeredWindowObjectInfoArgs drawArgs) {
            DrawBackgroundCore(drawArgs);
            // The image is drawn only while the animation helper is running.
            if (drawArgs.AnimationHelper.IsRun)
                DrawImageCore(drawArgs);
        }

        protected virtual void DrawBackgroundCore(OverlayLayeredWindowObjectInfoArgs drawArgs) {
            int alphaValue = drawArgs.ViewInfo.Alpha;
            // An alpha of 0 is raised to 1, so the fill is never fully transparent; with Alpha 0
            // and a gray back color, the clear color is gray at alpha 1.
            alphaValue = alphaValue > 0 ? alphaValue : 1;
            Color color = Color.FromArgb(alphaValue, drawArgs.ViewInfo.BackColor);
            drawArgs.Cache.Clear(color);
        }

        protected virtual void DrawImageCore(OverlayLayeredWindowObjectInfoArgs drawArgs) {
            drawArgs.AnimationHelper.Draw(drawArgs);
        }
    }
    public class OverlayLayeredWindowObjectInfoArgs {
        readonly GraphicsCache cache;
        readonly Rectangle bounds;
        readonly OverlayAnimationHelperBase animationHelper;
        readonly OverlayLayeredWindowViewInfo viewInfo;

        public OverlayLayeredWindowObjectInfoArgs(GraphicsCache cache, Rectangle bounds, OverlayLayeredWindowViewInfo viewInfo, OverlayAnimationHelperBase animationHelper) {
            this.cache = cache;
            this.bounds = bounds;
            this.viewInfo = viewInfo;
            this.animationHelper = animationHelper;
        }

        public Rectangle LineBounds { get { return ViewInfo.LineBounds; } }
        public Rectangle ImageBounds { get { return ViewInfo.ImageBounds; } }

        public GraphicsCache Cache { get { return cache; } }
        public Rectangle Bounds { get { return bounds; } }
        public Color ForeColor { get { return ViewInfo.ForeColor; } }
        public Image Image { get { return ViewInfo.Image; } }
        public byte ImageAlpha { get { return ViewInfo.ImageAlpha; } }
        public OverlayAnimationHelperBase AnimationHelper { get { return animationHelper; } }
        public OverlayLayeredWindowViewInfo ViewInfo { get { return viewInfo; } }
    }
}
