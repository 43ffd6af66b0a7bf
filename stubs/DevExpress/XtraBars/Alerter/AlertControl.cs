// Stand-in for the DevExpress library: DevExpress.XtraBars.Alerter.AlertControl.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils.Html;

namespace DevExpress.XtraBars.Alerter
{
    /// <summary>
    /// Shows alert windows at a corner of the screen that close by themselves after AutoFormDelay
    /// milliseconds. With HTML templates the windows are AlertHtmlPopups (listed in HtmlPopupList).
    /// </summary>
    public class AlertControl : Component
    {
        /// <summary>
        /// This stub never puts these buttons on a window, so ButtonClick is never raised, unlike
        /// the library, which shows them on each alert window.
        /// </summary>
        public List<AlertButton> Buttons { get; } = new List<AlertButton>();
        /// <summary>
        /// This stub never reads this speed, so windows appear and close at once, where the library
        /// animates them at this speed.
        /// </summary>
        public AlertFormDisplaySpeed FormDisplaySpeed { get; set; } = AlertFormDisplaySpeed.Moderate;
        public AlertControl() { }
        public AlertControl(IContainer container) { container?.Add(this); }

        public AlertFormLocation FormLocation { get; set; } = AlertFormLocation.BottomRight;
        public int AutoFormDelay { get; set; } = 7000;
        public HtmlTemplateCollection HtmlTemplates { get; } = new HtmlTemplateCollection();
        public object HtmlImages { get; set; }
        public bool AutoHeight { get; set; }
        /// <summary>
        /// This stub stores ShowPinButton and AutoHeight but never reads them.
        /// </summary>
        public bool ShowPinButton { get; set; } = true;
        public bool AllowHtmlText { get; set; }
        public List<AlertFormCore> AlertFormList { get; } = new List<AlertFormCore>();
        public List<AlertHtmlPopup> HtmlPopupList { get; } = new List<AlertHtmlPopup>();

        public event EventHandler<AlertFormLoadEventArgs> FormLoad;
        public event EventHandler<AlertFormEventArgs> BeforeFormShow;
        public event EventHandler<AlertClickEventArgs> AlertClick;
        public event EventHandler<AlertHtmlElementMouseEventArgs> HtmlElementMouseClick;
        /// <summary>Raised when a button of an alert window is clicked (the plain alert window has none).</summary>
        public event EventHandler<AlertButtonClickEventArgs> ButtonClick;
        /// <summary>Raised when an alert window closes.</summary>
        public event EventHandler<AlertFormClosingEventArgs> FormClosing;

        public void Show(Form owner, string caption, string text) { Show(owner, new AlertInfo(caption, text)); }

        public void Show(Form owner, AlertInfo info)
        {
            AlertFormCore form = HtmlTemplates.Count > 0 ? new AlertHtmlPopup(info) : new AlertFormCore(info);
            form.StartPosition = FormStartPosition.Manual;
            Rectangle area = Screen.PrimaryScreen.WorkingArea;
            bool right = FormLocation == AlertFormLocation.TopRight || FormLocation == AlertFormLocation.BottomRight;
            bool top = FormLocation == AlertFormLocation.TopLeft || FormLocation == AlertFormLocation.TopRight;
            int stack = AlertFormList.Count * (form.Height + 4);
            form.Location = new Point(right ? area.Right - form.Width : area.Left, top ? area.Top + stack : area.Bottom - form.Height - stack);
            AlertFormList.Add(form);
            if (form is AlertHtmlPopup popup) HtmlPopupList.Add(popup);
            form.FormClosing += (s, e) => FormClosing?.Invoke(this, new AlertFormClosingEventArgs(form));
            form.FormClosed += (s, e) => { AlertFormList.Remove(form); if (form is AlertHtmlPopup p) HtmlPopupList.Remove(p); };
            form.Click += (s, e) => OnClick(form);
            foreach (Control c in form.Controls) c.Click += (s, e) => OnClick(form);
            FormLoad?.Invoke(this, new AlertFormLoadEventArgs(form));
            BeforeFormShow?.Invoke(this, new AlertFormEventArgs(form));
            if (form is AlertHtmlPopup html)
            {
                // This stub shows the template's buttons as a bar of plain buttons instead of
                // rendering the HTML, and raises HtmlElementMouseClick with the element id and no
                // mouse data.
                var bar = new FlowLayoutPanel { Dock = DockStyle.Bottom, Height = 30, FlowDirection = FlowDirection.RightToLeft };
                foreach (var b in html.HtmlTemplate.GetButtons())
                {
                    string id = b.Key;
                    var button = new Button { Text = b.Value == "" ? id : b.Value, AutoSize = true };
                    button.Click += (s, e) => HtmlElementMouseClick?.Invoke(this, new AlertHtmlElementMouseEventArgs(html, id, null));
                    bar.Controls.Add(button);
                }
                if (bar.Controls.Count > 0) html.Controls.Add(bar);
            }
            if (AutoFormDelay > 0)
            {
                var timer = new Timer { Interval = AutoFormDelay };
                timer.Tick += (s, e) => { timer.Dispose(); if (!form.IsDisposed) form.Close(); };
                timer.Start();
            }
            form.Show(owner);
        }

        void OnClick(AlertFormCore form)
        {
            AlertClick?.Invoke(this, new AlertClickEventArgs(form));
            if (!form.IsDisposed && form.AlertInfo != null && form.AlertInfo.AutoCloseFormOnClick) form.Close();
        }
    }
}
