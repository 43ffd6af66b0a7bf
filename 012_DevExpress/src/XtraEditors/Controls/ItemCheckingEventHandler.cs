/*
 * Declares the handler delegate that takes a sender and an ItemCheckingEventArgs.
 */
namespace DevExpress.XtraEditors.Controls {
    public delegate void ItemCheckingEventHandler(object sender, ItemCheckingEventArgs e);
}
