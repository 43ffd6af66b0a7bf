// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonBarItems.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraBars.Ribbon
{
    public class RibbonBarItems : DevExpress.XtraBars.BarItems
    {
    }
}
