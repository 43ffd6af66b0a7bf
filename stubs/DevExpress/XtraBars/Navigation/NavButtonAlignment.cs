// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.NavButtonAlignment.
namespace DevExpress.XtraBars.Navigation
{
    public enum NavButtonAlignment { Default, Left, Right }
}
