// Stand-in for the DevExpress library: DevExpress.XtraBars.PopupMenu.
using System;
using System.Collections.Generic;
using System.Linq;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraBars
{
    /// <summary>A menu of bar items (its ItemLinks and LinksPersistInfo), shown as a context menu strip whose entries raise the items' ItemClick.</summary>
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
            var strip = new ContextMenuStrip();
            Fill(strip.Items, Opened());
            strip.Show(screenPos);
        }

        /// <summary>The menu about to open: Popup is raised, then its links are read.</summary>
        internal IEnumerable<KeyValuePair<BarItem, bool>> Opened()
        {
            Popup?.Invoke(this, EventArgs.Empty);
            return Links(ItemLinks, LinksPersistInfo);
        }
        /// <summary>The links of a menu, each item once, with whether a separator goes before it.</summary>
        internal static IEnumerable<KeyValuePair<BarItem, bool>> Links(BarItemLinkCollection links, LinksInfo persisted)
        {
            return links.Select(i => new KeyValuePair<BarItem, bool>(i, i.BeginGroup || links.GroupStarts.Contains(i)))
                .Concat(persisted.Where(l => l.Visible).Select(l => new KeyValuePair<BarItem, bool>(l.Item, l.BeginGroup)))
                .Where(l => l.Key != null).GroupBy(l => l.Key).Select(g => g.First()).ToList();
        }
        /// <summary>Gives a drop-down button the menu of the links that links() reads each time it opens.</summary>
        internal static void OpenWith(ToolStripDropDownItem button, Func<IEnumerable<KeyValuePair<BarItem, bool>>> links)
        {
            button.DropDownItems.Add(""); // a drop-down with no entries does not open
            button.DropDownOpening += (s, e) => { var l = links(); if (l != null) Fill(button.DropDownItems, l); };
        }
        /// <summary>The entries of a menu: one a visible item, a separator before an item that begins a group; an item with a
        /// menu of its own (a sub item, a drop-down button) opens it, the others raise their ItemClick when picked.</summary>
        internal static void Fill(ToolStripItemCollection entries, IEnumerable<KeyValuePair<BarItem, bool>> links)
        {
            entries.Clear();
            foreach (var link in links)
            {
                var item = link.Key;
                if (!item.Visible) continue;
                if (link.Value && entries.Count > 0) entries.Add(new ToolStripSeparator());
                var entry = new ToolStripMenuItem(item.Caption, item.ImageOptions.Image) { Enabled = item.Enabled };
                if (item is BarCustomContainerItem box) OpenWith(entry, () => Links(box.ItemLinks, box.LinksPersistInfo));
                else if (item is BarButtonItem button && button.HasMenu) OpenWith(entry, () => button.DropDownControl?.Opened());
                else entry.Click += (s, e) => item.PerformClick();
                entries.Add(entry);
            }
        }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
