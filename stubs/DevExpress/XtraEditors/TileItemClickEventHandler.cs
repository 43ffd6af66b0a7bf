// Stand-in for the DevExpress library: DevExpress.XtraEditors.TileItemClickEventHandler.
namespace DevExpress.XtraEditors
{
    public delegate void TileItemClickEventHandler(object sender, TileItemEventArgs e);
}
