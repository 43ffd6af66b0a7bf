// Stand-in for the DevExpress library: DevExpress.XtraBars.BarItems.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraBars
{
    public class BarItems : System.Collections.ObjectModel.Collection<BarItem>
    {
    }
}
