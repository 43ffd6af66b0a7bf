// Stand-in for the DevExpress library: DevExpress.XtraNavBar.NavBarControlContainer.
using System.Windows.Forms;

namespace DevExpress.XtraNavBar
{
    /// <summary>The panel that holds a group's controls (base of NavBarGroupControlContainer).</summary>
    public class NavBarControlContainer : Panel
    {
    }
}
