/*
 * Declares the handler delegate that takes a sender and a SpinEventArgs.
 */
namespace DevExpress.XtraEditors.Controls {
    public delegate void SpinEventHandler(object sender, SpinEventArgs e);
}
