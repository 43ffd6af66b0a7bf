/*
 * Declares the handler delegate that takes a sender and a BeforeShowMenuEventArgs.
 */
namespace DevExpress.XtraEditors.Controls {
    public delegate void BeforeShowMenuEventHandler(object sender, BeforeShowMenuEventArgs e);
}
