// Stand-in for the DevExpress library: DevExpress.XtraNavBar.NavPaneState.
namespace DevExpress.XtraNavBar
{
    public enum NavPaneState { Expanded, Collapsed }
}
