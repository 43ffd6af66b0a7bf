/*
 * Declares the handler delegate that takes a sender and a QueryProcessKeyEventArgs.
 */
using System.Windows.Forms;
namespace DevExpress.XtraEditors.Controls {
    public delegate void QueryProcessKeyEventHandler(object sender, QueryProcessKeyEventArgs e);
}
