/*
 * Declares the handler delegate that takes a sender and an OpenLinkEventArgs.
 */
namespace DevExpress.XtraEditors.Controls {
    public delegate void OpenLinkEventHandler(object sender, OpenLinkEventArgs e);
}
