/*
 * Holds the overlay's skin-derived look, all fixed when the object is built. The loader creates
 * it, and the window caches it and disposes it on DPI change or its own disposal. Dispose releases
 * only the image, so the colors and numbers stay readable afterwards.
 */
using System;
using System.Drawing;
using DevExpress.Utils;

namespace DevExpress.XtraSplashScreen {
    public class OverlaySkinProperties : IDisposable {
        Image image;
        readonly Color backColor, foreColor;
        readonly int opacity;
        readonly ImageRotationParams rotationParams;
        public OverlaySkinProperties(Image image, Color backColor, Color foreColor, int opacity, ImageRotationParams rotationParams) {
            this.image         = image;
            this.backColor     = backColor;
            this.foreColor     = foreColor;
            this.opacity       = opacity;
            this.rotationParams = rotationParams;
        }

        public Image Image { get { return this.image; } }
        public Color BackColor { get { return this.backColor; } }
        public Color ForeColor { get { return this.foreColor; } }
        public int Opacity { get { return this.opacity; } }
        public ImageRotationParams RotationParams { get { return this.rotationParams; } }
        public void Dispose() {
            DisposeHelper.Dispose(ref this.image);
        }
    }
}
