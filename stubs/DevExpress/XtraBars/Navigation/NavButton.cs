// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.NavButton.
using System.ComponentModel;
using System.Windows.Forms;

namespace DevExpress.XtraBars.Navigation
{
    /// <summary>A button of a TileNavPane, shown as a Windows Forms button; a click raises ElementClick.</summary>
    public class NavButton : Component
    {
        internal readonly Button Button = new Button { AutoSize = true };
        public NavButton() { Button.Click += (s, e) => ElementClick?.Invoke(this, new NavElementEventArgs(this)); }

        public string Name { get; set; } = "";
        public NavButtonAlignment Alignment
        {
            get { return alignment; }
            set { alignment = value; Button.Dock = value == NavButtonAlignment.Right ? DockStyle.Right : DockStyle.Left; }
        }
        NavButtonAlignment alignment;
        /// <summary>
        /// Image options are stored but never drawn in this stub, while DevExpress shows the image
        /// on the button.
        /// </summary>
        public NavElementImageOptions ImageOptions { get; } = new NavElementImageOptions();
        public string Caption { get { return Button.Text; } set { Button.Text = value; } }
        public bool Enabled { get { return Button.Enabled; } set { Button.Enabled = value; } }
        public bool Visible { get { return Button.Visible; } set { Button.Visible = value; } }
        public event NavElementClickEventHandler ElementClick;
    }
}
