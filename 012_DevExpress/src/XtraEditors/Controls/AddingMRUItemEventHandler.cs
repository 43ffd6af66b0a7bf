/*
 * Declares the handler delegate that takes a sender and an AddingMRUItemEventArgs.
 */
namespace DevExpress.XtraEditors.Controls {
    public delegate void AddingMRUItemEventHandler(object sender, AddingMRUItemEventArgs e);
}
