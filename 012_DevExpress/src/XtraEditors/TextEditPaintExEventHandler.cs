/*
 * Declares the handler delegate that takes a sender and a TextEditPaintExEventArgs.
 */
using DevExpress.XtraEditors.ViewInfo;
namespace DevExpress.XtraEditors {
    public delegate void TextEditPaintExEventHandler(object sender, TextEditPaintExEventArgs e);
}
