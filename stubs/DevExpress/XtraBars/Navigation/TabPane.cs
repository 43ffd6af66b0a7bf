// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.TabPane.
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraBars.Navigation
{
    /// <summary>A navigation frame with a row of tabs, one a page (its Caption); a click on a tab selects its page.</summary>
    public class TabPane : NavigationFrame
    {
        readonly FlowLayoutPanel tabs = new FlowLayoutPanel { Dock = DockStyle.Top, AutoSize = true };
        public TabPane() { Controls.Add(tabs); }
        public object Images { get; set; }
        public Size RegularSize { get; set; }
        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (!(e.Control is NavigationPageBase page)) return;
            var b = new Button { AutoSize = true, Text = page.Caption, Tag = page };
            b.Click += (s, a) => SelectedPage = page;
            tabs.Controls.Add(b);
            tabs.SendToBack();
        }
        /// <summary>Captions are set after the pages are added: the tabs take them at layout.</summary>
        protected override void OnLayout(LayoutEventArgs levent)
        {
            foreach (Control b in tabs.Controls) b.Text = ((NavigationPageBase)b.Tag).Caption;
            base.OnLayout(levent);
        }
    }
}
