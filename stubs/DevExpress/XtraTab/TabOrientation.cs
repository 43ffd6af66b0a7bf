// Stand-in for the DevExpress library: DevExpress.XtraTab.TabOrientation.
namespace DevExpress.XtraTab
{
    public enum TabOrientation { Default, Horizontal, Vertical }
}
