/*
 * Animates a text selection line by line. Each visual line of rectangles, identified by its Top,
 * gets a TextSelectionAnimation entry that fades its opacity and slides its rectangles' left and
 * right edges. UpdateAnimation groups the new rectangles into LineBoundsList rows and retires or
 * fades out the entries whose lines are gone. It then retargets the matching entries and adds
 * fading-in entries for new lines. Painting reads GetOpacity and GetBounds, which interpolate from
 * each entry's StartFadeMs or StartBoundsMs.
 */
using System;
using DevExpress.Utils.Drawing.Animation;
using System.Drawing;
using System.Collections.Generic;
using DevExpress.XtraEditors.TextEditController;

namespace DevExpress.XtraEditors.TextEditCore.Animations {
	class TextSelectionAnimationInfo : SmoothAnimationInfo {
		TextEditAnimator animator = null;
		public TextSelectionAnimationInfo(TextEditAnimator animator, object animationId, int ms) : base(animator, animationId, ms) {
			this.animator = animator;
			AnimationType = AnimationType.Looped;
			Animations = new List<TextSelectionAnimation>();
		}
		/// <summary>
		/// One entry per selection line, matched to new lines by exact float equality of Top.
		/// </summary>
		public List<TextSelectionAnimation> Animations { get; set; }
		protected override void FrameStepCore(float k) {
			base.FrameStepCore(k);
			InvalidateSelection();
		}
		private void InvalidateSelection() {
			LastUpdateTime = GetTime();
			animator.Owner.Owner.Instance.Invalidate();
		}
		/// <summary>
		/// Invalidates only when more than 30 GetTime units have passed since the last
		/// invalidation.
		/// </summary>
		public void CheckUpdate() {
			if(GetTime() - LastUpdateTime > 30) {
				InvalidateSelection();
			}
		}
		public long LastUpdateTime { get; set; }
		/// <summary>
		/// True once the later of every entry's fade and bounds start times lies at least one
		/// fullCycle in the past; an empty list gives true.
		/// </summary>
		public bool ShouldRemoveSelectionAnimation() {
			var fullCycle = this.AnimationLength / 10000;
			var t = TimerElapsedMs - fullCycle;
			for(int i = 0; i < Animations.Count; i++) {
				var animation = Animations[i];
				var animationLast = Math.Max(animation.StartFadeMs, animation.StartBoundsMs);
				if(animationLast > t) {
					return false;
				}
			}
			return true;
		}
		public void UpdateAnimation(List<RectangleF> boundsList, bool forceUpdate) {
			var boundsListList = CreateListBoundsList(boundsList);
			// forceUpdate skips all transitions and rebuilds every line as fully opaque at its
			// final bounds.
			if(forceUpdate) {
				ForceUpdateAnimation(boundsListList);
				return;
			}
			// Cleanup and fade-out run before matching, so animCount counts only the entries that
			// remain.
			RemovePrevLineAnimations(boundsListList);
			int count = boundsListList.Count;
			// animCount is read before the loop, so entries added below for new lines are not
			// matched by later lines in the same update.
			int animCount = Animations.Count;
			for(int i = 0; i < count; i++) {
				var list = boundsListList[i];
				var boundsChanged = false;
				for(int j = 0; j < animCount; j++) {
					var animation = Animations[j];
					if(list.Top == animation.Top) {
						boundsChanged = true;
						bool needClearBefore = false;
						// A line that was fading out restarts its fade toward 1 from its current
						// opacity.
						if(animation.EndOpacity != 1f) {
							animation.StartOpacity = GetOpacity(animation);
							animation.EndOpacity = 1f;
							animation.StartFadeMs = this.TimerElapsedMs;
							if(animation.StartOpacity == 0f) {
								needClearBefore = true;
							}
						}
						if(!list.AreEqual(animation.EndBounds)) {
							// Null StartBounds makes GetBounds grow each rectangle from zero width
							// at its left edge instead of sliding from bounds that were invisible.
							if(needClearBefore) {
								animation.StartBounds = null;
							}
							else {
								// Starts the slide from the current interpolated bounds, so
								// retargeting mid-animation does not jump.
								animation.StartBounds = GetBounds(animation);
							}
							animation.StartBoundsMs = TimerElapsedMs;
							animation.EndBounds = list.Bounds;
							break;
						}
						else {
							break;
						}
					}
				}
				// A line with no matching Top fades in from 0 at its final bounds, without
				// sliding.
				if(!boundsChanged) {
					TextSelectionAnimation animation = new TextSelectionAnimation();
					animation.StartBounds = animation.EndBounds = list.Bounds;
					animation.Top = list.Top;
					animation.StartOpacity = 0f;
					animation.EndOpacity = 1f;
					animation.StartFadeMs = animation.StartBoundsMs = TimerElapsedMs;
					Animations.Add(animation);
				}
			}
		}
		/// <summary>
		/// Only consecutive rectangles with the same Top share a line, so tops 0, 0, 20, 0 give
		/// three lines. A null input returns null.
		/// </summary>
		protected internal List<LineBoundsList> CreateListBoundsList(List<RectangleF> boundsList) {
			if(boundsList == null) return null;
			var list = new List<LineBoundsList>();
			LineBoundsList line = null;
			for(int i = 0, count = boundsList.Count; i < count; i++) {
				var rect = boundsList[i];
				if(line != null && line.Top == rect.Top) {
					line.Bounds.Add(rect);
				}
				else {
					line = new LineBoundsList();
					line.Top = rect.Top;
					line.Bounds.Add(rect);
					list.Add(line);
				}
			}
			return list;
		}
		/// <summary>
		/// A null list leaves Animations empty.
		/// </summary>
		public void ForceUpdateAnimation(List<LineBoundsList> boundsList) {
			Animations.Clear();
			if(boundsList == null) return;
			for(int i = 0; i < boundsList.Count; i++) {
				var list = boundsList[i];
				TextSelectionAnimation animation = new TextSelectionAnimation();
				animation.EndBounds = animation.StartBounds = list.Bounds;
				animation.Top = list.Top;
				animation.StartOpacity = animation.EndOpacity = 1f;
				animation.StartFadeMs = animation.StartBoundsMs = TimerElapsedMs;
				Animations.Add(animation);
			}
		}
		void RemovePrevLineAnimations(List<LineBoundsList> boundsList) {
			for(int i = 0; i < Animations.Count; i++) {
				var animation = Animations[i];
				// Entries already fading out are dropped once their fade started more than
				// SelectionAnimationLength ago; until then they are left unchanged.
				if(animation.EndOpacity == 0f) {
					if(TimerElapsedMs - animation.StartFadeMs > TextEditAnimator.SelectionAnimationLength) {
						Animations.RemoveAt(i);
						// Stepping the index back after RemoveAt keeps the next entry from being
						// skipped.
						i--;
					}
					continue;
				}
				// Drops entries whose rectangles, compared over the shorter list, are at most 1
				// wide at both start and end.
				if(animation.EndBounds != null && animation.StartBounds != null) {
					bool hasNonEmptyWidth = false;
					for(int j = Math.Min(animation.EndBounds.Count, animation.StartBounds.Count) - 1; j >= 0; j--) {
						if(animation.EndBounds[j].Width > 1 || animation.StartBounds[j].Width > 1) {
							hasNonEmptyWidth = true;
							break;
						}
					}
					if(!hasNonEmptyWidth) {
						Animations.RemoveAt(i);
						i--;
						continue;
					}
				}
				bool hasLineInCollection = false;
				for(int j = 0; j < boundsList.Count; j++) {
					var list = boundsList[j];
					if(animation.Top == list.Top) {
						hasLineInCollection = true;
						break;
					}
				}
				// A line missing from the new selection fades toward 0 from its current opacity
				// and keeps its bounds.
				if(!hasLineInCollection) {
					animation.StartOpacity = GetOpacity(animation);
					animation.StartFadeMs = this.TimerElapsedMs;
					animation.EndOpacity = 0;
				}
			}
		}
		public float GetOpacity(TextSelectionAnimation animation) {
			var value = (TimerElapsedMs - animation.StartFadeMs) * 10000f;
			// Linear fade on the 10000 scale, clamped at 1: opacity goes from 0 toward 1, and
			// halfway through AnimationLength it is 0.5.
			return animation.StartOpacity + (animation.EndOpacity - animation.StartOpacity) * Math.Min(1f, value / AnimationLength);
		}
		public List<RectangleF> GetBounds(TextSelectionAnimation animation) {
			var list = new List<RectangleF>();
			var val = (TimerElapsedMs - animation.StartBoundsMs) * 10000f;
			float progress = Math.Min(1f, val / AnimationLength);
			int countOld = animation.StartBounds != null ? animation.StartBounds.Count : 0;
			int countNew = animation.EndBounds != null ? animation.EndBounds.Count : 0;
			// Start and end rectangles are paired by index. A rectangle only at the end grows from
			// zero width at its left edge, and one only at the start shrinks that way: with 2
			// start and 1 end rectangles, index 1 shrinks toward width 0. The vertical extent
			// comes from the end side.
			for(int i = 0; i < Math.Max(countNew, countOld); i++) {
				RectangleF oldRect;
				if(i < countOld) {
					oldRect = animation.StartBounds[i];
				}
				else {
					oldRect = animation.EndBounds[i];
					oldRect.Width = 0;
				}
				RectangleF newRect;
				if(i < countNew) {
					newRect = animation.EndBounds[i];
				}
				else {
					newRect = animation.StartBounds[i];
					newRect.Width = 0;
				}
				float left = oldRect.Left + (newRect.Left - oldRect.Left) * progress;
				float right = oldRect.Right + (newRect.Right - oldRect.Right) * progress;
				list.Add(RectangleF.FromLTRB(left, newRect.Y, right, newRect.Bottom));
			}
			return list;
		}
	}
	/// <summary>
	/// One visual line of selection: its Top and its rectangles in input order.
	/// </summary>
	class LineBoundsList {
		public LineBoundsList() {
			Bounds = new List<RectangleF>();
		}
		public List<RectangleF> Bounds { get; set; }
		public float Top { get; set; }
		/// <summary>
		/// Compares element by element, so order matters; a different count means unequal.
		/// </summary>
		public bool AreEqual(List<RectangleF> endBounds) {
			var count = Bounds.Count;
			if(count != endBounds.Count) return false;
			for(int i = 0; i < count; i++) {
				if(endBounds[i] != Bounds[i]) {
					return false;
				}
			}
			return true;
		}
	}
	/// <summary>
	/// Per-line state: opacity goes from StartOpacity to EndOpacity from StartFadeMs, and bounds go
	/// from StartBounds to EndBounds from StartBoundsMs.
	/// </summary>
	class TextSelectionAnimation {
		public List<RectangleF> StartBounds { get; set; }
		public List<RectangleF> EndBounds { get; set; }
		public float Top { get; set; }
		public long StartBoundsMs { get; set; }
		public long StartFadeMs { get; set; }
		public float StartOpacity { get; set; }
		public float EndOpacity { get; set; }
	}
}
