/*
 * Declares the handler delegate that takes a sender and a TokenEditTokenRemovingEventArgs.
 */
namespace DevExpress.XtraEditors {
    public delegate void TokenEditTokenRemovingEventHandler(object sender, TokenEditTokenRemovingEventArgs e);
}
