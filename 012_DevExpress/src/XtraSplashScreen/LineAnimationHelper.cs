/*
 * Animates a row of dots whose opacities sweep along the row. Start captures the
 * LineAnimationParams once, checks them, and runs the base timer every 150 ms. Each tick only
 * bumps clockValue. Draw lays the dots out left to right from the line bounds and colours each one
 * from clockValue and the fore colour.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Extensions;
namespace DevExpress.XtraSplashScreen
{
    [
    EditorBrowsable(EditorBrowsableState.Never)
    ]
    public class LineAnimationHelper : OverlayAnimationHelperBase
    {
        readonly Func<LineAnimationParams> getParams;
        int clockValue;
        LineAnimationParams @params;
        public LineAnimationHelper(Action invalidate, Func<LineAnimationParams> getParams)
            : base(invalidate) {
            Guard.ArgumentNotNull(getParams, nameof(getParams));
            this.getParams = getParams;
            this.clockValue = 0;
        }
        public override void Start() {
            @params = getParams.Invoke();
            Guard.ArgumentPositive(@params.PointCount, "pointCount");
            Guard.ArgumentPositive(@params.PointSize, "pointSize");
            Guard.ArgumentNonNegative(@params.Indent, "indent");
            StartTimer(interval: 150); 
        }
        public override void Draw(OverlayLayeredWindowObjectInfoArgs args) {
            var mode = args.Cache.SmoothingMode;
            // The previous smoothing mode is saved here and restored in the finally block, so
            // antialiasing does not leak into other drawing.
            args.Cache.SmoothingMode = SmoothingMode.AntiAlias;
            var pointBounds = new Rectangle(args.LineBounds.Location, @params.GetPointSize());
            try {
                // Before Start, @params is the default struct with PointCount zero, so this loop
                // draws nothing.
                for (int pointIndex = 0; pointIndex < @params.PointCount; pointIndex++) {
                    args.Cache.FillEllipse(CalculatePointColor(args, pointIndex), pointBounds);
                    pointBounds.Offset(@params.Indent + @params.PointSize, 0);
                }
            } finally {
                args.Cache.SmoothingMode = mode;
            }
        }
        protected override void OnTick() {
            clockValue++;
        }
        Color CalculatePointColor(OverlayLayeredWindowObjectInfoArgs args, int point) {
            return Color.FromArgb(CalculatePointAlpha(args.ForeColor, point), args.ForeColor);
        }
        int CalculatePointAlpha(Color foreColor, int point) {
            // Scales by the fore colour's own alpha: 210 with A = 128 gives 210 * 128 / 255 = 105.
            return CalculatePointAlphaCore(point) * foreColor.A / 0xFF;
        }
        int CalculatePointAlphaCore(int point) {
            // Phases alternate every PointCount ticks; with 3 points, clockValue 1 falls in a 55
            // phase and clockValue 4 in a 210 phase. Points up to clockValue % PointCount take the
            // phase value and later points take its complement. At clockValue 4, points 0 and 1
            // get 210 and point 2 gets 45.
            var saturatedAlphaValue = ((clockValue % (2 * @params.PointCount)) < @params.PointCount ? 55 : 210);
            if (point > clockValue % @params.PointCount)
                return 0xFF - saturatedAlphaValue;
            return saturatedAlphaValue;
        }
    }
}
