/*
 * Works out what the overlay draws and where. Each visual value comes from the owner's options
 * when set, and otherwise from the owner's cached skin properties. CalcViewInfo runs on every
 * update, sizes the layout to the window and places the image and line rectangles at
 * Bounds.GetPivot(). The rotation and line animation parameters are computed on first read and
 * then kept.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Extensions;
using DevExpress.Utils.Internal;

namespace DevExpress.XtraSplashScreen {
    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
    public class OverlayLayeredWindowViewInfo : IDisposable {
        static readonly LineAnimationParams DefaultLineAnimationParams = new LineAnimationParams(4, 8, 6);
        readonly OverlayLayeredWindow owner;
        Rectangle bounds, imageBounds, lineBounds;
        ImageRotationParams? rotationParams;
        LineAnimationParams? lineAnimationParams;

        public OverlayLayeredWindowViewInfo(OverlayLayeredWindow owner) {
            this.owner = owner;
            this.bounds = Rectangle.Empty;
            this.lineBounds = Rectangle.Empty;
            this.imageBounds = Rectangle.Empty;
            this.rotationParams = null;
            this.lineAnimationParams = null;
        }

        /// <summary>
        /// Reads Image, so the skin properties must already be loadable; see Initialize on the
        /// window.
        /// </summary>
        public virtual void CalcViewInfo() {
            this.bounds = new Rectangle(Point.Empty, ((DXLayeredWindowEx)Owner).Size);
            this.imageBounds = CalcImageBounds();
            this.lineBounds = CalcLineBounds();
        }
        protected virtual Rectangle CalcImageBounds() {
            return Bounds.GetPivot().CreateRect(Image.Size);
        }
        protected virtual Rectangle CalcLineBounds() {
            return Bounds.GetPivot().CreateRect(LineAnimationParams.GetSize());
        }

        public Rectangle ImageBounds { get { return this.imageBounds; } }
        public Rectangle LineBounds { get { return this.lineBounds; } }

        public bool FadeIn { get { return Owner.Options.FadeIn; } }
        public bool FadeOut { get { return Owner.Options.FadeOut; } }
        public byte Opacity {
            get {
                int result;
                // The options value is a fraction; 0.5 gives (int)(127.5 + 0.5) = 128. Values from
                // either source are clamped to 0..255, so a skin value of 300 becomes 255.
                if(Owner.Options.Opacity.HasValue) {
                    result = (int)(Owner.Options.Opacity.Value * 255.0 + 0.5);
                } else {
                    result = Owner.SkinProperties.Opacity;
                }

                if(result > 255)
                    result = 255;
                if(result < 0)
                    result = 0;
                return (byte)result;
            }
        }
        public byte Alpha {
            get { return Owner.Alpha; }
        }
        public byte ImageAlpha {
            get { return CalcImageAlphaByAlpha(Alpha, Opacity); }
        }
        public Color BackColor {
            get {
                Color result = Owner.Options.BackColor;
                if(result.IsEmpty)
                    result = Owner.SkinProperties.BackColor;
                return result;
            }
        }
        public Color ForeColor {
            get {
                Color result = Owner.Options.ForeColor;
                if(result.IsEmpty)
                    result = Owner.SkinProperties.ForeColor;
                return result;
            }
        }
        /// <summary>
        /// An image from the options takes precedence over the skin's rendered image.
        /// </summary>
        public Image Image { get { return Owner.Options.Image ?? Owner.SkinProperties.Image; } }
        public Size ImageSize { get { return Owner.Options.ImageSize; } }
        public string SkinName { get { return Owner.SkinName; } }
        public ImageRotationParams RotationParams {
            get {
                // Cached after the first read, so later changes to the options' rotation
                // parameters are not picked up.
                if(!this.rotationParams.HasValue)
                    this.rotationParams = CreateRotationParams();
                return this.rotationParams.Value;
            }
        }
        public LineAnimationParams LineAnimationParams {
            get {
                if(!this.lineAnimationParams.HasValue)
                    this.lineAnimationParams = CreateAnimationParams();
                return this.lineAnimationParams.Value;
            }
        }
        ImageRotationParams CreateRotationParams() {
            return Owner.Options.RotationParameters ?? Owner.SkinProperties.RotationParams;
        }
        LineAnimationParams CreateAnimationParams()
        {
            // Scaled by DPI / 96 when created, so DPI 144 gives a factor of 1.5; the cached result
            // is not rescaled if DPI changes later.
            LineAnimationParams result = Owner.Options.LineAnimationParameters ?? DefaultLineAnimationParams;
            return result.Scale(ScaleFactor);
        }
        public WaitAnimationType AnimationType {
            get {
                return Owner.Options.AnimationType;
            }
        }
        public IOverlayWindowPainter CustomPainter {
            get { return Owner.Options.CustomPainter; }
        }

        internal float ScaleFactor { get { return Owner.DPI / 96f; } }

        /// <summary>
        /// value is the current Alpha and alpha the target opacity. Alpha 64 with Opacity 128 gives
        /// 64 * 255 / 128 = 127.5, which MathRound rounds. A zero opacity, or an Alpha already at
        /// the opacity, gives 255.
        /// </summary>
        internal static byte CalcImageAlphaByAlpha(byte value, byte alpha) {
            if(alpha == 0 || value == alpha)
                return 255;
            return ControlExtensions.MathRound(value * 255.0 / alpha);
        }
        public Rectangle Bounds {
            get { return this.bounds; }
        }
        /// <summary>
        /// Disposes the custom painter taken from the options, so the view info owns it.
        /// </summary>
        public virtual void Dispose() {
            if(CustomPainter != null)
                CustomPainter.Dispose();
        }
        public OverlayLayeredWindow Owner {
            get { return owner; }
        }
    }
}
