// Stand-in for the DevExpress library: DevExpress.XtraBars.PopupMenu.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraBars
{
    /// <summary>A menu of bar items, shown as a context menu strip whose entries raise the items' ItemClick.</summary>
    public class PopupMenu : Component, ISupportInitialize
    {
        public PopupMenu() { LinksPersistInfo = new LinksInfo(); }
        public PopupMenu(IContainer container) : this() { if (container != null) container.Add(this); }
        public LinksInfo LinksPersistInfo { get; private set; }
        public BarManager Manager { get; set; }
        public DevExpress.XtraBars.Ribbon.RibbonControl Ribbon { get; set; }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public BarItemLinkCollection ItemLinks { get; } = new BarItemLinkCollection();
        public BarItem AddItem(BarItem item) { return ItemLinks.Add(item); }
        public void ClearLinks() { ItemLinks.Clear(); LinksPersistInfo.Clear(); }
        /// <summary>Shows the menu for the given bar manager.</summary>
        public void ShowPopup(BarManager manager, Point screenPos) { Manager = manager; ShowPopup(screenPos); }
        public string Name { get; set; }
        public MenuDrawMode MenuDrawMode { get; set; }
        /// <summary>Raised before the menu shows.</summary>
        public event EventHandler Popup;
        public void ShowPopup(Point screenPos)
        {
            Popup?.Invoke(this, EventArgs.Empty);
            var strip = new ContextMenuStrip();
            foreach (var link in LinksPersistInfo)
            {
                var item = link.Item;
                if (link.BeginGroup && strip.Items.Count > 0) strip.Items.Add(new ToolStripSeparator());
                strip.Items.Add(new ToolStripMenuItem(item.Caption, item.ImageOptions.Image, (s, e) => item.PerformClick()) { Enabled = item.Enabled });
            }
            strip.Show(screenPos);
        }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
