/*
 * Drives automatic sliding of an ImageSlider by registering a timer animation with XtraAnimator at
 * the slider's AutoSlideInterval. Each tick moves forward or backward according to AutoSlide, and
 * AutoSlide.None stops the timer.
 */
using System.Collections.Generic;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.Drawing.Animation;
using DevExpress.XtraEditors.ViewInfo;

namespace DevExpress.XtraEditors.Controls {
	internal class SlideAnimationManager : ISupportXtraAnimation {
		public SlideAnimationManager(ImageSlider slider) {
			Slider = slider;
		}
		public ImageSlider Slider { get; set; }
		Control ISupportXtraAnimation.OwnerControl {
			get { return Slider; }
		}
		/// <summary>
		/// Per-instance key under which the timer is registered, so Stop finds this manager's
		/// animation only.
		/// </summary>
		readonly object AutoSlideAnimationId = new object();
		public bool IsActive { get; set; }
		public void Start() {
			if(Slider.IsDesignMode) {
				return;
			}
			// Removes any running timer first, so repeated Start calls leave one animation under
			// the key.
			Stop();
			TimerAnimationInfo info = new TimerAnimationInfo(this, AutoSlideAnimationId, Slider.AutoSlideInterval, OnAutoSlideAnimation);
			XtraAnimator.Current.AddAnimation(info);
			IsActive = true;
		}
		private void OnAutoSlideAnimation(BaseAnimationInfo info) {
			switch(Slider.AutoSlide) {
				case AutoSlide.None:
					Stop();
					break;
				case AutoSlide.Forward:
					Slider.SlideNext();
					break;
				case AutoSlide.Backward:
					Slider.SlidePrev();
					break;
			}
		}
		public void Stop() {
			BaseAnimationInfo info = XtraAnimator.Current.Get(this, AutoSlideAnimationId);
			if(info != null) XtraAnimator.Current.Animations.Remove(info);
			// Cleared even when no animation was registered.
			IsActive = false;
		}
		bool ISupportXtraAnimation.CanAnimate { get { return true; } }
	}
}
