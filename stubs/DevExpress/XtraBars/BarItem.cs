// Stand-in for the DevExpress library: DevExpress.XtraBars.BarItem.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraBars
{
    public class BarItem : Component
    {
        public string Name { get; set; }
        public string Caption { get; set; }
        public bool Enabled { get; set; } = true;
        public object Tag { get; set; }
        public event ItemClickEventHandler ItemClick;
        /// <summary>Raises ItemClick when the item is enabled.</summary>
        public void PerformClick()
        {
            if (Enabled) ItemClick?.Invoke(this, new ItemClickEventArgs(this, null));
        }
    }
}
