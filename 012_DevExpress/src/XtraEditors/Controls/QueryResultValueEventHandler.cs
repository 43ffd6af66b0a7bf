/*
 * Declares the handler delegate that takes a sender and a QueryResultValueEventArgs.
 */
namespace DevExpress.XtraEditors.Controls {
    public delegate void QueryResultValueEventHandler(object sender, QueryResultValueEventArgs e);
}
