/*
 * Spins an image about a pivot as a timed overlay animation. Start reads ImageRotationParams
 * through the supplied delegate and splits the duration evenly across the ticks to set the timer
 * interval. Each base-timer tick goes to OnTick, which advances the counter and derives a
 * whole-degree angle; the base class then invalidates, and Draw paints the image at that angle.
 * Stop swaps in an inactive state, and IsRun reports that state rather than the base flag.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Extensions;
namespace DevExpress.XtraSplashScreen
{
    [
    EditorBrowsable(EditorBrowsableState.Never)
    ]
    public class ImageAnimationHelper : OverlayAnimationHelperBase
    {
        /// <summary>
        /// Holds the tick counter for one run. Start and Stop each replace it with a new instance,
        /// so Tick restarts at zero.
        /// </summary>
        class RotationState
        {
            public RotationState(int tickCount, bool isRun = true) {
                IsRun = isRun;
                Tick = 0;
                TickCount = tickCount;
            }
            public int Tick { get; set; }
            public bool IsRun { get; }
            public int TickCount { get; }
        }
        readonly Func<ImageRotationParams> getParams;
        int rotationAngle;
        RotationState rotationState;
        public ImageAnimationHelper(Action invalidate, Func<ImageRotationParams> getParams)
            : base(invalidate) {
            Guard.ArgumentNotNull(getParams, nameof(getParams));
            this.getParams = getParams;
            this.rotationAngle = 0;
            rotationState = TurnOff();
        }
        static RotationState TurnOn(int tickCount) {
            return new RotationState(tickCount, true);
        }
        static RotationState TurnOff() {
            return new RotationState(0, false);
        }
        public override void Start() {
            var options = getParams.Invoke();
            if (options.Ticks <= 1)
                throw new ArgumentException("tickCount");
            if (options.Duration < 1)
                throw new ArgumentException("duration");
            // Integer division: a 1000 ms duration over 12 ticks gives an 83 ms interval, so one
            // full turn takes about 996 ms.
            StartTimer(options.Duration / options.Ticks);
            rotationState = TurnOn(options.Ticks);
        }
        public override void Stop() {
            rotationState = TurnOff();
            base.Stop();
        }
        public override void Draw(OverlayLayeredWindowObjectInfoArgs args) {
            var imageBounds = args.ImageBounds;
            var pivot = imageBounds.GetPivot();
            var cache = args.Cache;
            try {
                cache.Paint.TranslateTransform(cache.Graphics, pivot.X, pivot.Y, MatrixOrder.Prepend);
                // With Prepend, the rotation applies before the translation. The image, drawn
                // centred on the origin below, therefore turns about its own centre and is then
                // moved to the pivot.
                cache.Paint.RotateTransform(cache.Graphics, rotationAngle, MatrixOrder.Prepend);
                cache.DrawImage(args.Image,
                    new Rectangle(-imageBounds.Width / 2, -imageBounds.Height / 2, imageBounds.Width, imageBounds.Height),
                    args.ImageAlpha);
            } finally {
                // Runs even when drawing throws, so the rotation and translation do not carry into
                // later painting on the same Graphics.
                cache.Paint.ResetTransform(cache.Graphics);
            }
        }
        protected override void OnTick() {
            rotationState.Tick++;
            // Example: Tick 3 with TickCount 12 gives 1080 / 12 % 360 = 90 degrees. At Tick 12 the
            // modulo wraps the angle back to 0.
            rotationAngle = 360 * rotationState.Tick / rotationState.TickCount % 360;
        }
        public override bool IsRun => rotationState.IsRun;
    }
}
