// Stand-in for the DevExpress library: DevExpress.XtraNavBar.NavBarGroup.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraNavBar
{
    public class NavBarGroup : Component
    {
    }
}
