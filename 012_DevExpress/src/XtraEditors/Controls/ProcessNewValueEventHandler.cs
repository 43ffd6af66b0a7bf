/*
 * Declares the handler delegate that takes a sender and a ProcessNewValueEventArgs.
 */
namespace DevExpress.XtraEditors.Controls {
    public delegate void ProcessNewValueEventHandler(object sender, ProcessNewValueEventArgs e);
}
