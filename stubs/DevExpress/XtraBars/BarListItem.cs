// Stand-in for the DevExpress library: DevExpress.XtraBars.BarListItem.
namespace DevExpress.XtraBars
{
    public class BarListItem : BarItem
    {
    }
}
