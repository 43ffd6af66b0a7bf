// Stand-in for the DevExpress library: DevExpress.XtraNavBar.NavBarGroupControlContainer.
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.XtraNavBar
{
    public class NavBarGroupControlContainer : NavBarControlContainer
    {
        public AppearanceObject Appearance { get; } = new AppearanceObject();
    }
}
