/*
 * Produces a looping blink value between 0 and 1, with a forced-show mode that ramps the value up
 * to 1 and holds it there. Each frame invalidates the owning instance, and painting reads
 * GetValue. ForceShow shifts StartMs so the ramp continues from whatever value is showing, and
 * when the hold ends GetValue shifts StartMs again so the loop picks up at a point where it
 * already shows 1.
 */
using System;
using DevExpress.Utils.Drawing.Animation;
using DevExpress.XtraEditors.TextEditController;

namespace DevExpress.XtraEditors.TextEditCore.Animations {
	class TextEditCaretFadeAnimationInfo : SmoothAnimationInfo {
		TextEditAnimator animator = null;
		public TextEditCaretFadeAnimationInfo(TextEditAnimator animator, object animationId, int ms) : base(animator, animationId, ms) {
			this.animator = animator;
			AnimationType = AnimationType.Looped;
		}
		protected override void FrameStepCore(float k) {
			base.FrameStepCore(k);
			animator.Owner.Owner.Instance.Invalidate();
		}
		public float GetValue() {
			// fullCycle is AnimationLength brought back to milliseconds; one loop period is two
			// cycles.
			var fullCycle = this.AnimationLength / 10000;
			var timerElapsed = this.TimerElapsedMs;
			if(ForcedShow) {
				var len = timerElapsed - this.StartMs;
				// Ramps linearly from 0 to 1 over ForcedShowMs (120), then holds 1 for
				// ForcedShowDelay (500).
				if(len < ForcedShowMs) {
					return (float)len / ForcedShowMs;
				}
				if(len < ForcedShowMs + ForcedShowDelay) {
					return 1f;
				}
				else {
					// Moves StartMs so the loop resumes at position fullCycle, where the second
					// half holds 1, so leaving forced show causes no jump.
					this.StartMs += ForcedShowMs + ForcedShowDelay - fullCycle;
					ForcedShow = false;
				}
			}
			// In each 2*fullCycle period, the first cycle holds 0 for half its length and then
			// rises on a 0.7 power curve, and the second cycle holds 1 and then falls the same
			// way. At x = 0.75 the rise is 0.5^0.7 ≈ 0.62. When AllowCaretAnimation is off, the
			// value is a plain 0/1 square wave.
			var position = (timerElapsed - this.StartMs) % (2 * fullCycle);
			if(position < fullCycle) {
				if(!animator.AllowCaretAnimation) return 0;
				var x = (float)position / fullCycle;
				if(x < 0.5) return 0;
				return (float)Math.Pow((x - 0.5f) / 0.5f, 0.7);
			}
			else {
				if(!animator.AllowCaretAnimation) return 1;
				var x = (float)(position - fullCycle) / fullCycle;
				if(x < 0.5) return 1;
				return 1 - (float)Math.Pow((x - 0.5f) / 0.5f, 0.7);
			}
		}
		bool ForcedShow { get; set; }
		long ForcedShowDelay { get { return 500; } }
		long ForcedShowMs { get { return 120; } }
		public void ForceShow() {
			var timerElapsed = this.TimerElapsedMs;
			if(ForcedShow) {
				// If forced show is already past its ramp, StartMs is reset so the 500 ms hold at
				// full value restarts without ramping again.
				if(timerElapsed - this.StartMs > ForcedShowMs) {
					this.StartMs = timerElapsed - ForcedShowMs;
				}
			}
			else {
				// GetValue is read while ForcedShow is still false, so it returns the looping
				// value currently shown.
				var value = GetValue();
				var diff = value;
				ForcedShow = true;
				// Starts the ramp at the current value: a value of 0.5 puts StartMs 60 ms back, so
				// GetValue returns 60/120 = 0.5 and rises from there.
				this.StartMs = timerElapsed - (long)(diff * ForcedShowMs);
			}
		}
	}
}
