// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonBarManager.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraBars.Ribbon
{
    public class RibbonBarManager
    {
        public RibbonBarManager(RibbonControl ribbon) { Ribbon = ribbon; }
        public RibbonControl Ribbon { get; }
        public RibbonBarItems Items { get; } = new RibbonBarItems();
    }
}
