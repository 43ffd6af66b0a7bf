/*
 * Declares the click handler delegate, which takes a sender and a TileItemEventArgs.
 */
namespace DevExpress.XtraEditors {
    public delegate void TileItemClickEventHandler(object sender, TileItemEventArgs e);
}
