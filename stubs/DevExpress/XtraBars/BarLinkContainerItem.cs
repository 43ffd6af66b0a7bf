// Stand-in for the DevExpress library: DevExpress.XtraBars.BarLinkContainerItem.
using System.ComponentModel;

namespace DevExpress.XtraBars
{
    /// <summary>An item that holds the links of other items.</summary>
    public class BarLinkContainerItem : BarCustomContainerItem
    {
    }
}
