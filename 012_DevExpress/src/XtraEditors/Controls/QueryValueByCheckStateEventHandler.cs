/*
 * Declares the handler delegate that takes a sender and a QueryValueByCheckStateEventArgs.
 */
namespace DevExpress.XtraEditors.Controls {
    public delegate void QueryValueByCheckStateEventHandler(object sender, QueryValueByCheckStateEventArgs e);
}
