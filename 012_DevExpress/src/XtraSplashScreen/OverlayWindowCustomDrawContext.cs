namespace DevExpress.XtraSplashScreen {
    /// <summary>
    /// Handed to a custom painter for one paint pass; Handled records whether the standard drawing
    /// has already run or been replaced.
    /// </summary>
    public class OverlayWindowCustomDrawContext {
        readonly OverlayLayeredWindowObjectInfoArgs drawArgs;
        readonly OverlayLayeredWindowDrawEventHandler draw;
        readonly OverlayLayeredWindowDrawEventHandler drawBackground;
        readonly OverlayLayeredWindowDrawEventHandler drawImage;
        bool handled;

        internal OverlayWindowCustomDrawContext(OverlayLayeredWindowDrawEventHandler draw, OverlayLayeredWindowDrawEventHandler drawBackground, OverlayLayeredWindowDrawEventHandler drawImage, OverlayLayeredWindowObjectInfoArgs drawArgs) {
            this.drawArgs = drawArgs;
            handled = false;
            this.draw = draw;
            this.drawBackground = drawBackground;
            this.drawImage = drawImage;
        }
        public bool Handled { get { return handled; } set { handled = value; } }
        /// <summary>
        /// Runs the standard drawing at most once per context, so several painters sharing one
        /// context do not draw it twice.
        /// </summary>
        public void DefaultDraw() {
            if(draw != null && !Handled) {
                Handled = true;
                draw(DrawArgs);
            }
        }
        /// <summary>
        /// No null check here, unlike DefaultDraw; the handler passed in must be non-null.
        /// </summary>
        public void DrawBackground() {
            drawBackground(DrawArgs);
        }
        public void DrawImage() {
            drawImage(DrawArgs);
        }
        public OverlayLayeredWindowObjectInfoArgs DrawArgs { get { return drawArgs; } }
    }
}
