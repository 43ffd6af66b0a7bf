/*
 * Declares the handler delegate that takes a sender and a LookUpEditAutoSuggestCompleteEventArgs.
 */
namespace DevExpress.XtraEditors.Controls {
    public delegate void LookUpEditAutoSuggestCompleteEventHandler(object sender, LookUpEditAutoSuggestCompleteEventArgs e);
}
