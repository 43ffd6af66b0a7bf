/*
 * Event arguments for custom drawing of a camera frame. They carry the frame bitmap and its target
 * rectangle, and a handler may replace either one before the default drawing runs. The view info
 * is set only when the arguments are built internally from a view info.
 */
using System.Drawing;
using DevExpress.Data.Camera;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Html;
using DevExpress.XtraEditors.Drawing;

namespace DevExpress.XtraEditors.Camera {
    public class CustomDrawFrameEventArgs : BaseEditCustomDrawArgs {
        Bitmap currentFrame;
        Rectangle frameBounds;
        CameraControlViewInfo viewInfo;
        /// <summary>
        /// Used by the painter. It takes the frame and rectangle from the view info and keeps the
        /// view info so that HTML painting can read its bounds and appearance.
        /// </summary>
        internal CustomDrawFrameEventArgs(GraphicsCache cache, CameraControlViewInfo viewInfo) : this(cache, viewInfo.CurrentFrame, viewInfo.FrameRect) {
            this.viewInfo = viewInfo;
        }
        public CustomDrawFrameEventArgs(GraphicsCache cache, Bitmap currentFrame, Rectangle frameBounds) : base(cache) {
            this.currentFrame = currentFrame;
            this.frameBounds = frameBounds;
        }
        public Bitmap CurrentFrame {
            get { return currentFrame; }
            set { currentFrame = value; }
        }
        public Rectangle FrameBounds {
            get { return frameBounds; }
            set { frameBounds = value; }
        }
        public CameraControlViewInfo ViewInfo {
            get { return viewInfo; }
        }
        /// <summary>
        /// With the public constructor, viewInfo stays null and only the cache is passed on.
        /// Bounds, appearance and look-and-feel then keep their defaults.
        /// </summary>
        protected override DxHtmlPainterArgs ToHtmlPainterArgs() {
            var args = new DxHtmlPainterArgs();
            args.Cache = Cache;
            if(viewInfo != null) {
                args.Bounds = viewInfo.Bounds;
                args.Appearance = viewInfo.PaintAppearance;
                args.LookAndFeel = viewInfo.LookAndFeel;
            }
            return args;
        }
    }
}
