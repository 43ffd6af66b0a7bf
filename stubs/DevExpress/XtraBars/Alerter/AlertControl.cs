// Stand-in for the DevExpress library: DevExpress.XtraBars.Alerter.AlertControl.
using System.ComponentModel;
using System.Windows.Forms;

namespace DevExpress.XtraBars.Alerter
{
    /// <summary>Shows an AlertInfo as a toast form that closes itself after AutoFormDelay ms.</summary>
    public class AlertControl : Component
    {
        public AlertControl() { }
        public AlertControl(IContainer container) { container?.Add(this); }
        public AlertFormLocation FormLocation { get; set; } = AlertFormLocation.BottomRight;
        public int AutoFormDelay { get; set; } = 7000;
        public bool AutoHeight { get; set; }
        public bool ShowPinButton { get; set; } = true;
        public bool AllowHtmlText { get; set; }
        public event AlertFormLoadEventHandler FormLoad;
        public event AlertClickEventHandler AlertClick;

        public void Show(Form owner, AlertInfo info)
        {
            var form = new AlertForm(info);
            form.Load += (s, e) => FormLoad?.Invoke(this, new AlertFormLoadEventArgs(form));
            foreach (Control c in form.Controls)
                c.Click += (s, e) => AlertClick?.Invoke(this, new AlertClickEventArgs(info, form));
            var timer = new Timer { Interval = AutoFormDelay > 0 ? AutoFormDelay : 7000 };
            timer.Tick += (s, e) => { timer.Dispose(); if (!form.IsDisposed) form.Close(); };
            form.FormClosed += (s, e) => timer.Dispose();
            timer.Start();
            if (owner != null) form.Show(owner); else form.Show();
        }
        public void Show(Form owner, string caption, string text) => Show(owner, new AlertInfo(caption, text));
    }
}
