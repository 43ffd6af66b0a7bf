// Stand-in for the DevExpress library: DevExpress.XtraBars.Alerter.AlertForm.
using System.Windows.Forms;

namespace DevExpress.XtraBars.Alerter
{
    /// <summary>The toast window: a small borderless form with the message's caption and text.</summary>
    public class AlertForm : Form
    {
        public AlertForm(AlertInfo info)
        {
            Info = info;
            FormBorderStyle = FormBorderStyle.FixedToolWindow;
            ShowInTaskbar = false;
            TopMost = true;
            Width = 320; Height = 100;
            Text = info.Caption;
            Controls.Add(new Label { Text = info.Text, Dock = DockStyle.Fill });
        }
        public AlertInfo Info { get; }
    }
}
