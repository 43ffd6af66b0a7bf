// Stand-in for the DevExpress library: DevExpress.XtraNavBar.NavBarGroup.
using System.ComponentModel;

namespace DevExpress.XtraNavBar
{
    public class NavBarGroup : Component
    {
        public string Name { get; set; } = "";
        public string Caption { get; set; } = "";
        public NavBarGroupControlContainer ControlContainer { get; set; }
        public bool Expanded { get; set; }
        public int GroupClientHeight { get; set; }
        public NavBarGroupStyle GroupStyle { get; set; }
        public bool NavigationPaneVisible { get; set; } = true;
    }
}
