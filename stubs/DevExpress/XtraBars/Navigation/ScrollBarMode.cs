// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.ScrollBarMode.
namespace DevExpress.XtraBars.Navigation
{
    public enum ScrollBarMode { Default, Hidden, Touch, Auto }
}
