// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.NavElementClickEventHandler.
namespace DevExpress.XtraBars.Navigation
{
    public delegate void NavElementClickEventHandler(object sender, NavElementEventArgs e);
}
