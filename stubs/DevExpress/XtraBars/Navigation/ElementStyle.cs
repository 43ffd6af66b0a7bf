// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.ElementStyle.
namespace DevExpress.XtraBars.Navigation
{
    public enum ElementStyle { Default, Group, Item }
}
