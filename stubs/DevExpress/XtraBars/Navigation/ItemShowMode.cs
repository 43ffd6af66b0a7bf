// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.ItemShowMode.
namespace DevExpress.XtraBars.Navigation
{
    public enum ItemShowMode { Default, Image, Text, ImageAndText, ImageOrText }
}
