// Stand-in for the DevExpress library: DevExpress.XtraBars.BarButtonItemLink.
namespace DevExpress.XtraBars
{
    /// <summary>A link to a button item. The stand-in's links are the items themselves, so every item is one.</summary>
    public class BarButtonItemLink : BarItemLink
    /// <summary>The link of a BarButtonItem; as with BarItemLink, the stand-in's link is the item itself (BarButtonItem derives from it).</summary>
    public class BarButtonItemLink : BarItem
    {
    }
}
