/*
 * Declares the handler delegate that takes a sender and a TileContextButtonCustomizeEventArgs.
 */
using DevExpress.XtraEditors.ViewInfo;
namespace DevExpress.XtraEditors {
    public delegate void TileContextButtonCustomizeEventHandler(object sender, TileContextButtonCustomizeEventArgs e);
}
