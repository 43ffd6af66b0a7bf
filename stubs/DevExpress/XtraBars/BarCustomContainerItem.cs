// Stand-in for the DevExpress library: DevExpress.XtraBars.BarCustomContainerItem.
using System.ComponentModel;

namespace DevExpress.XtraBars
{
    /// <summary>An item that holds the links of other items (base of the link container and the sub menu).</summary>
    public class BarCustomContainerItem : BarItem
    {
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public BarItemLinkCollection ItemLinks { get; } = new BarItemLinkCollection();
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public LinksInfo LinksPersistInfo { get; } = new LinksInfo();
        public BarItem AddItem(BarItem item) { return ItemLinks.Add(item); }
        public void AddItems(BarItem[] items) { foreach (var item in items) AddItem(item); }
        /// <summary>A drop-down button whose menu lists the item's links.</summary>
        internal override System.Windows.Forms.ToolStripItem CreateStrip()
        {
            var strip = new System.Windows.Forms.ToolStripDropDownButton();
            PopupMenu.OpenWith(strip, () => PopupMenu.Links(ItemLinks, LinksPersistInfo));
            return strip;
        }
    }
}
