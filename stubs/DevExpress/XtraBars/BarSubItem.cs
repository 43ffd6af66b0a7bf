// Stand-in for the DevExpress library: DevExpress.XtraBars.BarSubItem.
using System.ComponentModel;

namespace DevExpress.XtraBars
{
    /// <summary>A submenu item: keeps the items it opens.</summary>
    public class BarSubItem : BarItem
    {
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public BarItemLinkCollection ItemLinks { get; } = new BarItemLinkCollection();
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public LinksInfo LinksPersistInfo { get; } = new LinksInfo();
        public BarItem AddItem(BarItem item) { return ItemLinks.Add(item); }
    }
}
