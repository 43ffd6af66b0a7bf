// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.CustomizationButtonVisibility.
namespace DevExpress.XtraBars.Navigation
{
    public enum CustomizationButtonVisibility { Default, Auto, Visible, Hidden, Never }
}
