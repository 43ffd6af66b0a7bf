/*
 * Declares the handler delegate that takes a sender and a TokenEditTokenMouseEnterEventArgs.
 */
namespace DevExpress.XtraEditors {
    public delegate void TokenEditTokenMouseEnterEventHandler(object sender, TokenEditTokenMouseEnterEventArgs e);
}
