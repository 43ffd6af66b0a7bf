// Stand-in for the DevExpress library: DevExpress.XtraBars.BarLinkContainerItem.
using System.ComponentModel;

namespace DevExpress.XtraBars
{
    /// <summary>An item that holds the links of other items.</summary>
    public class BarLinkContainerItem : BarItem
    {
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public BarItemLinkCollection ItemLinks { get; } = new BarItemLinkCollection();
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public LinksInfo LinksPersistInfo { get; } = new LinksInfo();
        public BarItem AddItem(BarItem item) { return ItemLinks.Add(item); }
    }
}
