// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.TabNavigationPage.
namespace DevExpress.XtraBars.Navigation
{
    /// <summary>A page of a tab pane; its caption is the text of its tab.</summary>
    public class TabNavigationPage : NavigationPage
    {
        public DevExpress.Utils.ImageOptions ImageOptions { get; } = new DevExpress.Utils.ImageOptions();
        public ItemShowMode ItemShowMode { get; set; }
        /// <summary>A disabled page keeps its tab but can't be selected or edited.</summary>
        public bool PageEnabled { get { return Enabled; } set { Enabled = value; } }
        public NavigationPageProperties Properties { get; } = new NavigationPageProperties();
    }
}
