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
        /// <summary>The ribbon's controller (made when the ribbon has none).</summary>
        public BarAndDockingController GetController() { return Ribbon.GetController(); }
        /// <summary>Every bar item of the ribbon (the ribbon's Items).</summary>
        public RibbonBarItems Items { get { return Ribbon.Items; } }
        /// <summary>The link under the mouse; none is tracked.</summary>
        public BarItem HighlightedLink { get { return null; } }
    }
}
