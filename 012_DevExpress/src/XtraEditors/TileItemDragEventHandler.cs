/*
 * Declares the handler delegate that takes a sender and a TileItemDragEventArgs.
 */
namespace DevExpress.XtraEditors {
    public delegate void TileItemDragEventHandler(object sender, TileItemDragEventArgs e);
}
