// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.TabNavigationPage.
namespace DevExpress.XtraBars.Navigation
{
    /// <summary>A page of a tab pane; its caption is the text of its tab.</summary>
    public class TabNavigationPage : NavigationPage
    {
        public DevExpress.Utils.ImageOptions ImageOptions { get; } = new DevExpress.Utils.ImageOptions();
        public ItemShowMode ItemShowMode { get; set; }
        public NavigationPageProperties Properties { get; } = new NavigationPageProperties();
    }
}
