/*
 * Declares the handler delegate that takes a sender and a
 * TokenEditCustomDrawTokenBackgroundEventArgs.
 */
namespace DevExpress.XtraEditors {
    public delegate void TokenEditCustomDrawTokenBackgroundEventHandler(object sender, TokenEditCustomDrawTokenBackgroundEventArgs e);
}
