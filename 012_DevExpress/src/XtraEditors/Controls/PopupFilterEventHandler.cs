/*
 * Declares the handler delegate that takes a sender and a PopupFilterEventArgs.
 */
namespace DevExpress.XtraEditors.Controls {
    public delegate void PopupFilterEventHandler(object sender, PopupFilterEventArgs e);
}
