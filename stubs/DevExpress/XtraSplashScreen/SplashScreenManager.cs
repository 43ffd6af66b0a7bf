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
        public static void CloseForm() { CloseForm(true); }
        /// <summary>How many ShowForm calls came while the splash form was shown (it stays; as many CloseForm calls end them first).</summary>
        private static int nested;
        public static void CloseForm(bool throwExceptionIfAlreadyClosed)
        {
            if (nested > 0) { nested--; return; }
            if (DefaultSplashForm == null)
            {
                if (throwExceptionIfAlreadyClosed) throw new InvalidOperationException("Splash Form is not displayed");
                return;
            }
            CloseShown();
        }
        /// <summary>Closes the splash form shown now (the nested calls stay open); also while a modal dialog has disabled it
        /// (Mono's Close leaves a disabled form open).</summary>
        private static void CloseShown()
        {
            var f = DefaultSplashForm;
            DefaultSplashForm = null;
            if (f != null && !f.IsDisposed) f.Close();
            if (f != null && !f.IsDisposed) f.Dispose();
        }
        /// <summary>The manager of the default wait form while one is shown, else null.</summary>
        public static SplashScreenManager Default { get; private set; }
        public bool IsSplashFormVisible { get { return DefaultSplashForm != null && DefaultSplashForm.Visible; } }

        /// <summary>Shows a plain wait form with the caption and description (defaults when null).</summary>
        public static void ShowDefaultWaitForm(string caption, string description)
        {
            CloseShown();
            var f = new Form { Text = caption ?? "Please Wait", FormBorderStyle = FormBorderStyle.FixedDialog, ControlBox = false, ShowInTaskbar = false,
                               StartPosition = FormStartPosition.CenterScreen, Size = new Size(260, 90), TopMost = true };
            f.Controls.Add(new Label { Text = description ?? "Loading ...", Dock = DockStyle.Fill, TextAlign = ContentAlignment.MiddleCenter });
            DefaultSplashForm = f;
            Default = new SplashScreenManager();
            f.Show();
        }

        /// <summary>Shows a splash form of the type (a WaitForm), owned by the parent form when one is given.</summary>
        public static void ShowForm(Type type, bool useFadeIn, bool useFadeOut) { ShowForm(null, type, useFadeIn, useFadeOut, false); }
        /// <summary>Shows the splash form owned by the form holding the control.</summary>
        public static void ShowForm(Control parentControl, Type type, bool useFadeIn, bool useFadeOut) { ShowForm(parentControl?.FindForm(), type, useFadeIn, useFadeOut, false); }
        public static void ShowForm(Form parentForm, Type type, bool useFadeIn, bool useFadeOut, bool throwExceptionIfAlreadyOpened)
        {
            if (DefaultSplashForm != null && throwExceptionIfAlreadyOpened) throw new InvalidOperationException("Splash Form has already been displayed");
            if (DefaultSplashForm != null && !DefaultSplashForm.IsDisposed) { nested++; return; }
            CloseForm(false);
            var f = (Form)Activator.CreateInstance(type);
            f.TopMost = true;
            DefaultSplashForm = f;
            Default = new SplashScreenManager();
            if (parentForm != null && !parentForm.IsDisposed) f.Show(parentForm); else f.Show();
        }

        /// <summary>Hands the command to the splash form shown now (its ProcessCommand).</summary>
        public void SendCommand(Enum cmd, object arg) { if (DefaultSplashForm is SplashFormBase f) f.ProcessCommand(cmd, arg); }

        /// <summary>Hands the text to the wait form shown now.</summary>
        public void SetWaitFormCaption(string caption) { if (DefaultSplashForm is DevExpress.XtraWaitForm.WaitForm w) w.SetCaption(caption); }
        public void SetWaitFormDescription(string description) { if (DefaultSplashForm is DevExpress.XtraWaitForm.WaitForm w) w.SetDescription(description); }

        public static void CloseDefaultWaitForm()
        {
            CloseShown();
            Default = null;
        }

        class OverlayHandle : IOverlaySplashScreenHandle
        {
            readonly Control panel;
            public OverlayHandle(Control panel) { this.panel = panel; }
            Control focus;
            public void Close()
            {
                if (panel.Parent != null) panel.Parent.Controls.Remove(panel);
                panel.Dispose();
                if (focus != null && !focus.IsDisposed) focus.Focus();
            }
            public void QueueFocus(Control control) { focus = control; }
        }

        public static IOverlaySplashScreenHandle ShowOverlayForm(Control owner) { return ShowOverlayForm(owner, OverlayWindowOptions.Default); }

        public static IOverlaySplashScreenHandle ShowOverlayForm(Control owner, OverlayWindowOptions options)
        {
            var panel = new Panel { Dock = DockStyle.Fill, BackColor = options.BackColor.IsEmpty ? SystemColors.Control : options.BackColor, Cursor = Cursors.WaitCursor };
            // A custom painter decides whether the overlay is drawn (Handled: it is not).
            if (options.CustomPainter != null)
                panel.Paint += (s, e) => { var c = new OverlayWindowCustomDrawContext(); options.CustomPainter.Draw(c); if (c.Handled) panel.BackColor = owner.BackColor; };
            owner.Controls.Add(panel);
            panel.BringToFront();
            return new OverlayHandle(panel);
        }

        public static void CloseOverlayForm(IOverlaySplashScreenHandle handle) { if (handle != null) handle.Close(); }
    }
}
