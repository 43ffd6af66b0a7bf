// Stand-in for the DevExpress library: DevExpress.XtraBars.BarButtonItemLink.
namespace DevExpress.XtraBars
{
    /// <summary>The link of a BarButtonItem; as with BarItemLink, the stand-in's link is the item itself (BarButtonItem derives from it).</summary>
    public class BarButtonItemLink : BarItem
    {
    }
}
