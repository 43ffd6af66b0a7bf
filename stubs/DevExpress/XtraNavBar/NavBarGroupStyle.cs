// Stand-in for the DevExpress library: DevExpress.XtraNavBar.NavBarGroupStyle.
namespace DevExpress.XtraNavBar
{
    public enum NavBarGroupStyle { Default, LargeIconsText, SmallIconsText, LargeIconsList, SmallIconsList, ControlContainer }
}
