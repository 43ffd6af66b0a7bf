/*
 * Declares the handler delegate that takes a sender and a LookUpEditAutoSearchCompleteEventArgs.
 */
namespace DevExpress.XtraEditors.Controls {
    public delegate void LookUpEditAutoSearchCompleteEventHandler(object sender, LookUpEditAutoSearchCompleteEventArgs e);
}
