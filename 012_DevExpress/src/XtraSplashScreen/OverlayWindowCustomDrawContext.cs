namespace DevExpress.XtraSplashScreen {
    /// <summary>
    /// Handed to a custom painter for one paint pass; Handled records whether the standard drawing
    /// has already run or been replaced.
    /// </summary>
    public class OverlayWindowCustomDrawContext {
#if !DX_STANDIN
        readonly OverlayLayeredWindowObjectInfoArgs drawArgs;
        readonly OverlayLayeredWindowDrawEventHandler draw;
        readonly OverlayLayeredWindowDrawEventHandler drawBackground;
        readonly OverlayLayeredWindowDrawEventHandler drawImage;
#endif
        bool handled;
#if DX_STANDIN
        internal OverlayWindowCustomDrawContext() { }
#else

        internal OverlayWindowCustomDrawContext(OverlayLayeredWindowDrawEventHandler draw, OverlayLayeredWindowDrawEventHandler drawBackground, OverlayLayeredWindowDrawEventHandler drawImage, OverlayLayeredWindowObjectInfoArgs drawArgs) {
            this.drawArgs = drawArgs;
            handled = false;
            this.draw = draw;
            this.drawBackground = drawBackground;
            this.drawImage = drawImage;
        }
#endif
        public bool Handled { get { return handled; } set { handled = value; } }
#if !DX_STANDIN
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
#endif
    }
}
