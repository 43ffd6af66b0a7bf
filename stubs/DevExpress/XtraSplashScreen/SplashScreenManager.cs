// Stand-in for the DevExpress library: DevExpress.XtraSplashScreen.SplashScreenManager.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraSplashScreen
{
    /// <summary>Overlay forms: a panel laid over the owner control that blocks it until the handle is closed.</summary>
    public class SplashScreenManager : System.ComponentModel.Component
    {
        /// <summary>The splash form shown now, if any.</summary>
        public static Form DefaultSplashForm { get; protected set; }
        public static void CloseForm(bool throwExceptionIfAlreadyClosed)
        {
            var f = DefaultSplashForm;
            if (f == null)
            {
                if (throwExceptionIfAlreadyClosed) throw new InvalidOperationException("Splash Form is not displayed");
                return;
            }
            DefaultSplashForm = null;
            if (!f.IsDisposed) f.Close();
        }
        class OverlayHandle : IOverlaySplashScreenHandle
        {
            readonly Control panel;
            public OverlayHandle(Control panel) { this.panel = panel; }
            public void Close() { if (panel.Parent != null) panel.Parent.Controls.Remove(panel); panel.Dispose(); }
        }

        public static IOverlaySplashScreenHandle ShowOverlayForm(Control owner) { return ShowOverlayForm(owner, OverlayWindowOptions.Default); }

        public static IOverlaySplashScreenHandle ShowOverlayForm(Control owner, OverlayWindowOptions options)
        {
            var panel = new Panel { Dock = DockStyle.Fill, BackColor = options.BackColor.IsEmpty ? SystemColors.Control : options.BackColor, Cursor = Cursors.WaitCursor };
            owner.Controls.Add(panel);
            panel.BringToFront();
            return new OverlayHandle(panel);
        }

        public static void CloseOverlayForm(IOverlaySplashScreenHandle handle) { if (handle != null) handle.Close(); }
    }
}
