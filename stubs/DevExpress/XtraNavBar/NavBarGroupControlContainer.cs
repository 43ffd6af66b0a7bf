// Stand-in for the DevExpress library: DevExpress.XtraNavBar.NavBarGroupControlContainer.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraNavBar
{
    public class NavBarGroupControlContainer : Panel
    {
    }
}
