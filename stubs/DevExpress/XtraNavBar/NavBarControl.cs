// Stand-in for the DevExpress library: DevExpress.XtraNavBar.NavBarControl.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraNavBar
{
    public class NavBarControl : Panel
    {
    }
}
