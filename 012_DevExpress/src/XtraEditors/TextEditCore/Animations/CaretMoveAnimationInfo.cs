/*
 * Moves a point from StartPoint to EndPoint in a straight line over the animation's length. The
 * base smooth animation drives the frames, each frame step invalidates the owning instance so it
 * repaints, and painting reads the current point through GetValue.
 */
using System;
using System.Drawing;
using DevExpress.Utils.Drawing.Animation;
using DevExpress.XtraEditors.TextEditController;

namespace DevExpress.XtraEditors.TextEditCore.Animations {
	class CaretMoveAnimationInfo : SmoothAnimationInfo {
		TextEditAnimator animator = null;
		public CaretMoveAnimationInfo(TextEditAnimator animator, object animationId, int ms, PointF start, PointF end) : base(animator, animationId, ms) {
			this.animator = animator;
			StartPoint = start;
			EndPoint = end;
		}
		public PointF StartPoint { get; set; }
		public PointF EndPoint { get; set; }
		protected override void FrameStepCore(float k) {
			base.FrameStepCore(k);
			animator.Owner.Owner.Instance.Invalidate();
		}
		public PointF GetValue() {
			float progress = GetProgress();
			// Linear interpolation on both axes, e.g. start (0,0), end (10,20) at progress 0.25
			// gives (2.5, 5).
			float x = StartPoint.X + (EndPoint.X - StartPoint.X) * progress;
			float y = StartPoint.Y + (EndPoint.Y - StartPoint.Y) * progress;
			return new PointF(x, y);
		}
		public float GetProgress() {
			// Elapsed milliseconds times 10000 are on the same scale as AnimationLength; clamping
			// at 1 holds the point at EndPoint once the time has run out.
			var val = ActualElapsedMs * 10000f;
			return Math.Min(1f, val / AnimationLength);
		}
	}
}
