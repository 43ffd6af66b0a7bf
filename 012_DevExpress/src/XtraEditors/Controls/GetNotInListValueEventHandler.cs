/*
 * Declares the handler delegate that takes a sender and a GetNotInListValueEventArgs.
 */
namespace DevExpress.XtraEditors.Controls {
    public delegate void GetNotInListValueEventHandler(object sender, GetNotInListValueEventArgs e);
}
