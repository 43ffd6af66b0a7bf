/*
 * Declares the handler delegate that takes a sender and a TileItemDropEventArgs.
 */
namespace DevExpress.XtraEditors {
    public delegate void TileItemDropEventHandler(object sender, TileItemDropEventArgs e);
}
