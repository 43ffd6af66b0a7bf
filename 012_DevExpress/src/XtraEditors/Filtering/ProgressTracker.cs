/*
 * Shows a progress panel only for loads of at least 50 items and keeps it on screen long enough to
 * avoid a flicker. One static stopwatch is shared by all callers, so each EnsureProgressPanel call
 * should be followed by CompleteVisibleProgress for the same load.
 */
using System.Diagnostics;
using System.Threading;
using System.Windows.Forms;

using DevExpress.Utils.Animation;
using DevExpress.XtraWaitForm;

namespace DevExpress.XtraEditors.Filtering {
	static class ProgressTracker {
		const int MaxItems = 50;
		const int MinDelay = 150;
		const int MaxDelay = 500;
		static readonly Stopwatch progressTracker = new Stopwatch();

		public static bool EnsureProgressPanel(ref ProgressPanel progress, int? count) {
			// A null count counts as 0, so for example 49 or null disposes the panel and resets
			// the timer.
			if (count.GetValueOrDefault() < MaxItems) {
				progressTracker.Reset();
				DestroyProgressPanel(ref progress);
				return false;
			} else {
				progressTracker.Restart();
				if (progress == null) {
					progress = new ProgressPanel();
					progress.AnimationDelay = MinDelay;
					progress.Dock = DockStyle.Fill;
					progress.ShowCaption = false;
					progress.ShowDescription = false;
					progress.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter;
					progress.WaitAnimationType = WaitingAnimatorType.Default;
				}
				// This is always true, because progress is assigned just above when it was null.
				return progress != null;
			}
		}
		public static void DestroyProgressPanel(ref ProgressPanel progress) {
			if (progress != null)
				progress.Dispose();
			progress = null;
		}
		public static void CompleteVisibleProgress() {
			progressTracker.Stop();
			// The sleep pads the visible time to 500 ms, so 200 ms elapsed gives a 300 ms sleep,
			// while at most 150 ms (including a reset timer) or at least 500 ms gives no wait.
			if (progressTracker.ElapsedMilliseconds > MinDelay && progressTracker.ElapsedMilliseconds < MaxDelay)
				Thread.Sleep((MaxDelay - (int)progressTracker.ElapsedMilliseconds));
		}
	}
}
