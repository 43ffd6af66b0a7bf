/*
 * Declares the handler delegate that takes a sender and a TileContextButtonToolTipEventArgs.
 */
using DevExpress.XtraEditors.ViewInfo;
namespace DevExpress.XtraEditors {
    public delegate void TileContextButtonToolTipEventHandler(object sender, TileContextButtonToolTipEventArgs e);
}
