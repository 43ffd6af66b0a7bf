// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.NavigationPage.
namespace DevExpress.XtraBars.Navigation
{
    public class NavigationPage : NavigationPageBase
    {
    }
}
