// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonControl.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraBars.Ribbon
{
    public class RibbonControl : ToolStrip
    {
        public RibbonBarManager Manager { get; }
        public RibbonControl() { Manager = new RibbonBarManager(this); }
    }
}
