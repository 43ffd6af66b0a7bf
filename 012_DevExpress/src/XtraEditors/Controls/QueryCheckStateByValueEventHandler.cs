/*
 * Declares the handler delegate that takes a sender and a QueryCheckStateByValueEventArgs.
 */
namespace DevExpress.XtraEditors.Controls {
    public delegate void QueryCheckStateByValueEventHandler(object sender, QueryCheckStateByValueEventArgs e);
}
