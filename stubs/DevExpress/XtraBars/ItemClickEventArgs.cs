// Stand-in for the DevExpress library: DevExpress.XtraBars.ItemClickEventArgs.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraBars
{
    public class ItemClickEventArgs : EventArgs
    {
        public ItemClickEventArgs(BarItem item, object link) { Item = item; Link = link; }
        public BarItem Item { get; }
        /// <summary>
        /// Link is typed object in this stub, while DevExpress types it BarItemLink.
        /// </summary>
        public object Link { get; }
    }
}
