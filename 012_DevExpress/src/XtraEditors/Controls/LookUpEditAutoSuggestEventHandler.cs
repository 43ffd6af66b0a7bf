/*
 * Declares the handler delegate that takes a sender and a LookUpEditAutoSuggestEventArgs.
 */
namespace DevExpress.XtraEditors.Controls {
    public delegate void LookUpEditAutoSuggestEventHandler(object sender, LookUpEditAutoSuggestEventArgs e);
}
