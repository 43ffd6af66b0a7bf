// Stand-in for the DevExpress library: DevExpress.XtraBars.BarItemVisibility.
namespace DevExpress.XtraBars
{
    public enum BarItemVisibility { Always, Never, OnlyInCustomizing, OnlyInRuntime }
}
