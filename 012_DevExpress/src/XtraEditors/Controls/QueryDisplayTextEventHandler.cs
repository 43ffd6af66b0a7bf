/*
 * Declares the handler delegate that takes a sender and a QueryDisplayTextEventArgs.
 */
namespace DevExpress.XtraEditors.Controls {
    public delegate void QueryDisplayTextEventHandler(object sender, QueryDisplayTextEventArgs e);
}
