// Stand-in for the DevExpress library: DevExpress.Utils.Menu.DXPopupMenu.
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils.Menu
{
    public class DXPopupMenu : DXSubMenuItem
    {
        public DXPopupMenu() { }
        /// <summary>beforePopup runs each time before the menu shows.</summary>
        public DXPopupMenu(System.EventHandler beforePopup) { this.beforePopup = beforePopup; }
        readonly System.EventHandler beforePopup;
        /// <summary>Shows the visible items as a context menu; a click runs the item's Click.</summary>
        public void ShowPopup(Control control, Point pos)
        {
            beforePopup?.Invoke(this, System.EventArgs.Empty);
            var strip = new ContextMenuStrip();
            foreach (DXMenuItem item in Items)
            {
                if (!item.Visible) continue;
                var it = item;
                if (item.BeginGroup && strip.Items.Count > 0) strip.Items.Add(new ToolStripSeparator());
                var mi = new ToolStripMenuItem(item.Caption) { Enabled = item.Enabled };
                mi.Click += (s, e) => it.OnClick();
                strip.Items.Add(mi);
            }
            if (strip.Items.Count > 0) strip.Show(control, pos);
        }
    }
}
