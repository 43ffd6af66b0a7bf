// Stand-in for the DevExpress library: DevExpress.Utils.Menu.DXPopupMenu.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils.Menu
{
    /// <summary>A menu of DXMenuItems, shown as a context menu strip.</summary>
    public class DXPopupMenu
    {
        public DXPopupMenu() { Items = new DXMenuItemCollection(); }
        public DXMenuItemCollection Items { get; private set; }
        public string Caption { get; set; }
        public void ShowPopup(Control control, Point pos)
        {
            var strip = new ContextMenuStrip();
            foreach (var item in Items)
            {
                if (!item.Visible) continue;
                var it = item;
                strip.Items.Add(new ToolStripMenuItem(item.Caption, null, (s, e) => it.GenerateClickEvent()) { Enabled = item.Enabled });
            }
            strip.Show(control, pos);
        }
    }
}
