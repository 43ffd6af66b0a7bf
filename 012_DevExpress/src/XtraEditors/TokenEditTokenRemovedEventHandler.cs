/*
 * Declares the handler delegate that takes a sender and a TokenEditTokenRemovedEventArgs.
 */
namespace DevExpress.XtraEditors {
    public delegate void TokenEditTokenRemovedEventHandler(object sender, TokenEditTokenRemovedEventArgs e);
}
