// Stand-in for the DevExpress library: DevExpress.XtraBars.BarItemLinkAlignment.
namespace DevExpress.XtraBars
{
    public enum BarItemLinkAlignment { Default, Left, Right }
}
