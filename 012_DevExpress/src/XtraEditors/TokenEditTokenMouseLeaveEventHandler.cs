/*
 * Declares the handler delegate that takes a sender and a TokenEditTokenMouseLeaveEventArgs.
 */
namespace DevExpress.XtraEditors {
    public delegate void TokenEditTokenMouseLeaveEventHandler(object sender, TokenEditTokenMouseLeaveEventArgs e);
}
