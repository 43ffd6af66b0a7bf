/*
 * Paints the current bitmap animation frame for an alert's view info in a layered window created
 * over the given handle. While it paints, it makes the owner fully transparent. Hit-test messages
 * are turned into mouse moves, and a mouse move interrupts any running bitmap animation. Drawing
 * and interruption both look up the animation by this adorner and its view info, so they act on
 * the same entry.
 */
using System;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.Utils.Drawing.Animation;
using DevExpress.Utils.Design;
using DevExpress.Utils.Internal;
namespace DevExpress.XtraBars.Alerter {
	public class AlertAnimationAdorner : DXLayeredWindowEx, ISupportXtraAnimation, ISupportInvalidate {
		public AlertAnimationAdorner(AlertViewInfo viewInfo, IntPtr handle) {
			this.ViewInfo = viewInfo;
			Create(handle, false);
		}
		Control ISupportXtraAnimation.OwnerControl {
			get { return null; }
		}
		bool ISupportXtraAnimation.CanAnimate { get { return true; } }
		protected internal AlertViewInfo ViewInfo { get; private set; }
		protected override void DrawCore(GraphicsCache cache) {
			BaseAnimationInfo info = XtraAnimator.Current.Get(this, ViewInfo);
			if(info != null) {
				BitmapBaseAnimationInfo bitmapInfo = info as BitmapBaseAnimationInfo;
				if(bitmapInfo != null) {
					bitmapInfo.Draw(cache);
					// Hides the owner while a frame is drawn here, so only the animated bitmap is
					// visible.
					ViewInfo.SetOwnerOpacity(0);
				}
			}
		}
		protected override void WndProc(ref Message m) {
			switch(m.Msg) {
				case NativeUtils.WM_NCHITTEST:
					var screenX = NativeMethods.SignedLOWORD(m.LParam);
					var screenY = NativeMethods.SignedHIWORD(m.LParam);
					// LParam holds signed screen coordinates, and subtracting the window's
					// location makes them window-relative: screen (500,300) with Bounds at
					// (450,280) gives (50,20).
					OnMouseMove(new MouseEventArgs(MouseButtons.None, 0, screenX - Bounds.Location.X, screenY - Bounds.Location.Y, 0));
					break;
			}
			// Hit-testing still goes to the base handler, so the hit-test result is not changed.
			base.WndProc(ref m);
		}
		protected void OnMouseMove(MouseEventArgs e) {
			BaseAnimationInfo info = XtraAnimator.Current.Get(this, ViewInfo);
			if(info != null) {
				BitmapBaseAnimationInfo bitmapInfo = info as BitmapBaseAnimationInfo;
				if(bitmapInfo != null)
					ViewInfo.InterruptAnimation(info);
			}
		}
		void ISupportInvalidate.Invalidate() {
			base.Invalidate();
		}
	}
}
