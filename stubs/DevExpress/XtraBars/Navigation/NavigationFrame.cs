// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.NavigationFrame.
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.XtraBars.Navigation
{
    /// <summary>A container that shows one of its pages at a time.</summary>
    public class NavigationFrame : Panel, ISupportInitialize
    {
        NavigationPageBase selected;
        public List<NavigationPageBase> Pages { get; } = new List<NavigationPageBase>();
        public DefaultBoolean AllowTransitionAnimation { get; set; }
        public void BeginInit() { }
        public void EndInit() { }

        public NavigationPageBase SelectedPage
        {
            get { return selected; }
            set
            {
                selected = value;
                foreach (Control c in Controls)
                    if (c is NavigationPageBase page) { page.Visible = page == value; if (page == value) page.Dock = DockStyle.Fill; }
            }
        }
    }
}
