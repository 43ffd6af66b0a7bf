/*
 * Declares the handler delegate that takes a sender and a RemovingMRUItemEventArgs.
 */
namespace DevExpress.XtraEditors.Controls {
    public delegate void RemovingMRUItemEventHandler(object sender, RemovingMRUItemEventArgs e);
}
