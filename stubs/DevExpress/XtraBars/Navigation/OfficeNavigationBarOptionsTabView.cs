// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.OfficeNavigationBarOptionsTabView.
namespace DevExpress.XtraBars.Navigation
{
    public class OfficeNavigationBarOptionsTabView
    {
        public LinePosition LinePosition { get; set; }
    }
}
