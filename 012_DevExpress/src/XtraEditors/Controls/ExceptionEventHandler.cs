/*
 * Declares the handler delegate that takes a sender and an ExceptionEventArgs.
 */
using System.Windows.Forms;
namespace DevExpress.XtraEditors.Controls {
    public delegate void ExceptionEventHandler(object sender, ExceptionEventArgs e);
}
