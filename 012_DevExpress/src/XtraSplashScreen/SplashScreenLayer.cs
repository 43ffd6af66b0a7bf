/*
 * A splash form whose image is drawn through a SplashFormLayerBase, while the form itself stays at
 * zero opacity. Fading changes the layer's alpha, not the form's opacity. ShowDialogCore sets the
 * starting alpha and shows the layer before the base dialog runs. Fade timer ticks then move alpha
 * by 10, and when fade-out reaches zero the layer is closed and released and the form closes.
 */
using DevExpress.XtraSplashForm;
using System;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraSplashScreen {
	public class SplashScreenLayer : SplashFormBase {
		protected internal SplashFormLayerBase Layer { get; private set; }
		public SplashScreenLayer(Image image, bool useUserLocation) {
			// Keeps the form itself invisible, so only the layer shows the image.
			Opacity = 0;
			ShouldUseUserLocation = useUserLocation;
			Layer = new SplashFormLayerBase(this, image);
		}
		protected override void Dispose(bool disposing) {
			if(disposing && Layer != null) {
				Layer.Dispose();
			}
			Layer = null;
			base.Dispose(disposing);
		}
		/// <summary>
		/// allowClosing lets the end of fade-out close the form even when the base would still
		/// refuse.
		/// </summary>
		protected override bool AllowClosing { get { return base.AllowClosing || allowClosing; } }
		protected override int FadeInterval { get { return 30; } }
		public bool ShouldUseUserLocation { get; private set; }
		protected override DialogResult ShowDialogCore() {
			Layer.Alpha = GetAlpha();
			Layer.Show();
			return base.ShowDialogCore();
		}
		byte GetAlpha() {
			// Fade-in starts from fully transparent, so the timer ticks can raise it step by step.
			if(Properties.UseFadeInEffect)
				return 0;
			return 255;
		}
		protected override void OnPaint(PaintEventArgs e) {
			base.OnPaint(e);
			Layer.Update();
		}
		bool allowClosing;
		protected override void FadeInTimerTickCore(object sender, EventArgs e) {
			int alpha = Layer.Alpha + 10; ;
			// For example, 240 + 10 = 250 snaps to 255, so the stop test below is met. Without the
			// snap, the next step would give 260, which wraps when cast to byte.
			if(alpha >= 250) {
				alpha = 255;
			}
			Layer.Alpha = (byte)alpha;
			if(alpha == 255) {
				FadeTimer.Enabled = false;
			}
		}
		protected override void FadeOutTimerTickCore(object sender, EventArgs e) {
			int alpha = Layer.Alpha - 10;
			// For example, 20 - 10 = 10 snaps to 0, which ends the fade; anything at or below 10
			// never goes negative.
			if(alpha <= 10) {
				alpha = 0;
			}
			Layer.Alpha = (byte)alpha;
			if(alpha == 0) {
				FadeTimer.Enabled = false;
				allowClosing = true;
				Layer.Close();
				Layer = null;
				Close();
			}
		}
	}
}
