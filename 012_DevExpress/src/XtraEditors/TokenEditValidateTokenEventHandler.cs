/*
 * Declares the handler delegate that takes a sender and a TokenEditValidateTokenEventArgs.
 */
namespace DevExpress.XtraEditors {
    public delegate void TokenEditValidateTokenEventHandler(object sender, TokenEditValidateTokenEventArgs e);
}
