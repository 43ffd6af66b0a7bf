// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RadialMenu.
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraBars.Ribbon
{
    /// <summary>A menu of bar items around a point; shown as a context menu strip whose entries raise the items' ItemClick.</summary>
    public class RadialMenu : Component
    {
        /// <summary>The image shown in the centre of every radial menu that sets none.</summary>
        public static Image DefaultGlyph { get; set; }
        readonly List<BarItem> items = new List<BarItem>();
        public RibbonControl Ribbon { get; set; }
        public void AddItem(BarItem item) { items.Add(item); }
        /// <summary>Shows the items at the screen point (the radial layout is not drawn; autoExpand has no effect).</summary>
        public void ShowPopup(Point screenPos, bool autoExpand = false)
        {
            var strip = new ContextMenuStrip();
            foreach (var item in items)
            {
                var it = item;
                strip.Items.Add(new ToolStripMenuItem(it.Caption, it.ImageOptions.Image, (s, e) => it.PerformClick()) { Enabled = it.Enabled });
            }
            strip.Show(screenPos);
        }
    }
}
