// Stand-in for the DevExpress library: DevExpress.XtraBars.BarManager.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System.Collections.ObjectModel;

namespace DevExpress.XtraBars
{
    public class BarManager : Component, ISupportInitialize
    {
        /// <summary>The controller whose look the manager's bars take (kept).</summary>
        public BarAndDockingController Controller { get; set; }
        public BarManager() { Items = new BarItems(); DockControls = new Collection<BarDockControl>(); }
        public BarManager(IContainer container) : this() { if (container != null) container.Add(this); }
        public BarItems Items { get; private set; }
        public Collection<BarDockControl> DockControls { get; private set; }
        public Control Form { get; set; }
        public int MaxItemId { get; set; }
        /// <summary>
        /// Both do nothing here; the real BarManager completes setting up its bars in EndInit.
        /// </summary>
        public void BeginInit() { }
        public void EndInit() { }
    }
}
