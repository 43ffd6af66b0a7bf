/*
 * Declares the handler delegate that takes a sender and a TokenEditTokenAddingEventArgs.
 */
namespace DevExpress.XtraEditors {
    public delegate void TokenEditTokenAddingEventHandler(object sender, TokenEditTokenAddingEventArgs e);
}
