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
        /// <summary>The manager of the default wait form while one is shown, else null.</summary>
        public static SplashScreenManager Default { get; private set; }
        public bool IsSplashFormVisible { get { return DefaultSplashForm != null && DefaultSplashForm.Visible; } }

        /// <summary>Shows a plain wait form with the caption and description (defaults when null).</summary>
        public static void ShowDefaultWaitForm(string caption, string description)
        {
            CloseForm(false);
            var f = new Form { Text = caption ?? "Please Wait", FormBorderStyle = FormBorderStyle.FixedDialog, ControlBox = false, ShowInTaskbar = false,
                               StartPosition = FormStartPosition.CenterScreen, Size = new Size(260, 90), TopMost = true };
            f.Controls.Add(new Label { Text = description ?? "Loading ...", Dock = DockStyle.Fill, TextAlign = ContentAlignment.MiddleCenter });
            DefaultSplashForm = f;
            Default = new SplashScreenManager();
            f.Show();
        }

        public static void CloseDefaultWaitForm()
        {
            CloseForm(false);
            Default = null;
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
