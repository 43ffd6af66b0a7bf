/*
 * Declares the handler delegate that takes a sender and a TileControlPaintExEventArgs.
 */
using DevExpress.XtraEditors.ViewInfo;
namespace DevExpress.XtraEditors {
    public delegate void TileControlPaintExEventHandler(object sender, TileControlPaintExEventArgs e);
}
