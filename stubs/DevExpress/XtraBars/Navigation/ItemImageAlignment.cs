// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.ItemImageAlignment.
namespace DevExpress.XtraBars.Navigation
{
    public enum ItemImageAlignment { Default, Near, NearCenter, Center, FarCenter, Far }
}
