/*
 * Event arguments for custom-drawing an editor button, built on the general object custom-draw
 * arguments with a cache, painter and info object. Besides the base default-draw callback, they
 * hold separate callbacks for the button's background, text and image, so a handler can paint one
 * part itself and fall back to built-in painting for the others. SetDefaultDrawMethods installs
 * these callbacks, and the copying constructor passes them and the Handled flag on to a new
 * instance.
 */
using System;
using System.Drawing;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Html;
using DevExpress.XtraEditors.Drawing;

namespace DevExpress.XtraEditors {
    public class ButtonCustomDrawEventArgs : ObjectCustomDrawEventArgs {
        Action<ButtonCustomDrawEventArgs> defaultDrawBackground, defaultDrawText, defaultDrawImage;
        /// <summary>
        /// Copies the part callbacks through SetDefaultDraw and keeps the source's Handled state.
        /// </summary>
        public ButtonCustomDrawEventArgs(ButtonCustomDrawEventArgs args) : base(args.Cache, args.Painter, args.Info) {
            SetDefaultDraw(args);
            Handled = args.Handled;
        }
        public ButtonCustomDrawEventArgs(GraphicsCache cache, ObjectPainter painter, ObjectInfoArgs info)
            : base(cache, painter, info) { }
        /// <summary>
        /// Is null when the base info is not EditorButtonObjectInfoArgs, and Bounds then throws a
        /// NullReferenceException.
        /// </summary>
        public new EditorButtonObjectInfoArgs Info { get { return base.Info as EditorButtonObjectInfoArgs; } }
        public Rectangle Bounds { get { return Info.Bounds; } }
        protected override void SetDefaultDraw(ObjectCustomDrawEventArgs args) {
            base.SetDefaultDraw(args);
            // The part callbacks are copied only when the source is a ButtonCustomDrawEventArgs;
            // otherwise the current ones stay as they were.
            var bargs = args as ButtonCustomDrawEventArgs;
            if(bargs != null) {
                this.defaultDrawBackground = bargs.defaultDrawBackground;
                this.defaultDrawText = bargs.defaultDrawText;
                this.defaultDrawImage = bargs.defaultDrawImage;
            }
        }
        internal void SetDefaultDrawMethods(Action<ButtonCustomDrawEventArgs> defaultDraw,
            Action<ButtonCustomDrawEventArgs> defaultDrawBackground,
            Action<ButtonCustomDrawEventArgs> defaultDrawText,
            Action<ButtonCustomDrawEventArgs> defaultDrawImage) {
            // The base callback receives the general argument type, so it is cast back here; a
            // non-button argument reaches defaultDraw as null.
            base.SetDefaultDraw(x => defaultDraw(x as ButtonCustomDrawEventArgs));
            this.defaultDrawBackground = defaultDrawBackground;
            this.defaultDrawText = defaultDrawText;
            this.defaultDrawImage = defaultDrawImage;
        }
        /// <summary>
        /// Each DefaultDraw method does nothing when no callback has been set.
        /// </summary>
        public void DefaultDrawBackground() {
            if(defaultDrawBackground != null) defaultDrawBackground(this);
        }
        public void DefaultDrawText() {
            if(defaultDrawText != null) defaultDrawText(this);
        }
        public void DefaultDrawImage() {
            if(defaultDrawImage != null) defaultDrawImage(this);
        }
        /// <summary>
        /// Passes the button bounds and appearance to the HTML painter, together with this cache.
        /// </summary>
        protected override DxHtmlPainterArgs ToHtmlPainterArgs() {
            return new DxHtmlPainterArgs() {
                Cache = this.Cache,
                Bounds = Bounds,
                Appearance = Info.Appearance
            };
        }
    }
}
