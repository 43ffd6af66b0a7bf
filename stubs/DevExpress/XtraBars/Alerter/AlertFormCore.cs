// Stand-in for the DevExpress library: DevExpress.XtraBars.Alerter.AlertFormCore.
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraBars.Alerter
{
    /// <summary>The small window an AlertControl shows for one AlertInfo: caption, text and image.</summary>
    public class AlertFormCore : Form
    {
        readonly Label label = new Label { Dock = DockStyle.Fill };
        readonly PictureBox picture = new PictureBox { Dock = DockStyle.Left, Width = 40, SizeMode = PictureBoxSizeMode.Zoom };
        AlertInfo info;
        /// <summary>The window's opacity (0 to 1).</summary>
        public double OpacityLevel { get { return Opacity; } set { Opacity = value; } }

        public AlertFormCore(AlertInfo info)
        {
            FormBorderStyle = FormBorderStyle.FixedToolWindow;
            ShowInTaskbar = false;
            Size = new Size(320, 110);
            Controls.Add(label);
            Controls.Add(picture);
            AlertInfo = info;
        }

        public AlertInfo AlertInfo
        {
            get { return info; }
            set { info = value; RefreshInfo(); }
        }

        /// <summary>Shows the info's current caption, text and image.</summary>
        public void RefreshInfo()
        {
            Text = info?.Caption;
            label.Text = info?.Text;
            picture.Image = info?.Image;
            picture.Visible = info?.Image != null;
        }
    }
}
