// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.OfficeNavigationBarViewMode.
namespace DevExpress.XtraBars.Navigation
{
    public enum OfficeNavigationBarViewMode { Default, Text, Image, ButtonGroup, CheckedGroup }
}
