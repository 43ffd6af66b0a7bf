/*
 * Declares the handler delegate that takes a sender and a TokenEditTokenClickEventArgs.
 */
namespace DevExpress.XtraEditors {
    public delegate void TokenEditTokenClickEventHandler(object sender, TokenEditTokenClickEventArgs e);
}
