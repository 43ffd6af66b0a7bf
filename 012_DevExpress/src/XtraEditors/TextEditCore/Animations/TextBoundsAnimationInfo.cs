/*
 * Animates a location and a scale together. The location moves from StartPoint to EndPoint and the
 * scale goes from StartProgress to EndProgress, both driven by one eased progress value. Each
 * frame step invalidates the instance reached through the controller so it repaints, and painting
 * reads both values at once through GetValue.
 */
using System;
using System.Drawing;
using DevExpress.Utils.Drawing.Animation;

namespace DevExpress.XtraEditors.TextEditCore.Animations {
	class TextBoundsAnimationInfo : SmoothAnimationInfo {
		public TextBoundsAnimationInfo(TextEditController.TextEditAnimator owner, object animationId, int ms, PointF startPt, PointF endPt, float startProgress, float endProgress) : base(owner, animationId, ms) {
			this.Owner = owner.Owner;
			StartPoint = startPt;
			EndPoint = endPt;
			StartProgress = startProgress;
			EndProgress = endProgress;
		}
		TextEditController.TextEditController Owner { get; set; }
		public PointF StartPoint { get; set; }
		public PointF EndPoint { get; set; }
		public float StartProgress { get; set; }
		public float EndProgress { get; set; }
		protected override void FrameStepCore(float k) {
			base.FrameStepCore(k);
			Owner.Owner.Instance.Invalidate();
		}
		public void GetValue(out PointF location, out float scale) {
			// Raising progress to the power 0.4 front-loads the motion: at half the time, 0.5^0.4
			// ≈ 0.76 of the distance and of the scale change is already covered.
			float progress = (float)Math.Pow(GetProgress(), 0.4f);
			float x = StartPoint.X + (EndPoint.X - StartPoint.X) * progress;
			float y = StartPoint.Y + (EndPoint.Y - StartPoint.Y) * progress;
			location = new PointF(x, y);
			scale = StartProgress + (EndProgress - StartProgress) * progress;
		}
		public float GetProgress() {
			// Elapsed milliseconds times 10000 are on AnimationLength's scale; clamping at 1 stops
			// both values at their end.
			var val = ActualElapsedMs * 10000f;
			return Math.Min(1f, val / AnimationLength);
		}
	}
}
