/*
 * Declares the handler delegate that takes a sender and an ItemCheckEventArgs.
 */
namespace DevExpress.XtraEditors.Controls {
    public delegate void ItemCheckEventHandler(object sender, ItemCheckEventArgs e);
}
