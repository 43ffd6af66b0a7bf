/*
 * Declares the handler delegate that takes a sender and a TokenEditBeforeShowPopupPanelEventArgs.
 */
namespace DevExpress.XtraEditors {
    public delegate void TokenEditBeforeShowPopupPanelEventHandler(object sender, TokenEditBeforeShowPopupPanelEventArgs e);
}
