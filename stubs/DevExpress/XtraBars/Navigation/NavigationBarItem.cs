// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.NavigationBarItem.
namespace DevExpress.XtraBars.Navigation
{
    /// <summary>One button of an office navigation bar.</summary>
    public class NavigationBarItem
    {
        public string Name { get; set; } = "";
        public string Text { get; set; } = "";
        public object Tag { get; set; }
        public bool Visible { get; set; } = true;
        public DevExpress.Utils.ImageOptions ImageOptions { get; } = new DevExpress.Utils.ImageOptions();
    }
}
