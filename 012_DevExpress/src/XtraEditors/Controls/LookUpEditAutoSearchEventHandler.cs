/*
 * Declares the handler delegate that takes a sender and a LookUpEditAutoSearchEventArgs.
 */
namespace DevExpress.XtraEditors.Controls {
    public delegate void LookUpEditAutoSearchEventHandler(object sender, LookUpEditAutoSearchEventArgs e);
}
