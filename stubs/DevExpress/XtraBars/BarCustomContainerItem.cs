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
    }
}
