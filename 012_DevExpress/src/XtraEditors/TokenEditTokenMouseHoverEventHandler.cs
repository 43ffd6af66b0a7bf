/*
 * Declares the handler delegate that takes a sender and a TokenEditTokenMouseHoverEventArgs.
 */
namespace DevExpress.XtraEditors {
    public delegate void TokenEditTokenMouseHoverEventHandler(object sender, TokenEditTokenMouseHoverEventArgs e);
}
