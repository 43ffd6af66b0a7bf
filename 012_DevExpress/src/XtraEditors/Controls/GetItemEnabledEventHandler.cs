/*
 * Declares the handler delegate that takes a sender and a GetItemEnabledEventArgs.
 */
namespace DevExpress.XtraEditors.Controls {
    public delegate void GetItemEnabledEventHandler(object sender, GetItemEnabledEventArgs e);
}
