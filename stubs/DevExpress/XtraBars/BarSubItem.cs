// Stand-in for the DevExpress library: DevExpress.XtraBars.BarSubItem.
namespace DevExpress.XtraBars
{
    /// <summary>A submenu item: keeps the items it opens.</summary>
    public class BarSubItem : BarLinkContainerItem
    {
        public BarSubItem() { }
        public BarSubItem(BarManager manager, string caption) { Caption = caption; if (manager != null) manager.Items.Add(this); }
    }
}
