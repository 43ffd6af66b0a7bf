// Stand-in for the DevExpress library: DevExpress.XtraTab.TabHeaderLocation.
namespace DevExpress.XtraTab
{
    public enum TabHeaderLocation { Top, Bottom, Left, Right }
}
