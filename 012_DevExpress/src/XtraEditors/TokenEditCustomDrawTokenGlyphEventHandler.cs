/*
 * Declares the handler delegate that takes a sender and a TokenEditCustomDrawTokenGlyphEventArgs.
 */
using DevExpress.XtraEditors.ViewInfo;
namespace DevExpress.XtraEditors {
    public delegate void TokenEditCustomDrawTokenGlyphEventHandler(object sender, TokenEditCustomDrawTokenGlyphEventArgs e);
}
