// Stand-in for the DevExpress library: DevExpress.XtraBars.ItemClickEventHandler.
namespace DevExpress.XtraBars
{
    public delegate void ItemClickEventHandler(object sender, ItemClickEventArgs e);
}
