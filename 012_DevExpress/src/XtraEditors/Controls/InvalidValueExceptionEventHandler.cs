/*
 * Declares the handler delegate that takes a sender and an InvalidValueExceptionEventArgs.
 */
using System.Windows.Forms;
namespace DevExpress.XtraEditors.Controls {
    public delegate void InvalidValueExceptionEventHandler(object sender, InvalidValueExceptionEventArgs e);
}
