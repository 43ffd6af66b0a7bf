// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.NavigationPageProperties.
namespace DevExpress.XtraBars.Navigation
{
    public class NavigationPageProperties
    {
        public ItemShowMode ShowMode { get; set; }
    }
}
