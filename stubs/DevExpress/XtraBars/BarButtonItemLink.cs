// Stand-in for the DevExpress library: DevExpress.XtraBars.BarButtonItemLink.
namespace DevExpress.XtraBars
{
    /// <summary>A link to a button item. The stand-in's links are the items themselves, so every item is one.</summary>
    public class BarButtonItemLink : BarItemLink
    {
    }
}
