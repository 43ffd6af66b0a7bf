/*
 * Declares the handler delegate that takes a sender and an AddNewValueEventArgs.
 */
namespace DevExpress.XtraEditors.Controls {
    public delegate void AddNewValueEventHandler(object sender, AddNewValueEventArgs e);
}
