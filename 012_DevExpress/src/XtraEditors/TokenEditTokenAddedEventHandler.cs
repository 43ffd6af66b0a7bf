/*
 * Declares the handler delegate that takes a sender and a TokenEditTokenAddedEventArgs.
 */
namespace DevExpress.XtraEditors {
    public delegate void TokenEditTokenAddedEventHandler(object sender, TokenEditTokenAddedEventArgs e);
}
