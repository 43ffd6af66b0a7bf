/*
 * Declares the handler delegate that takes a sender and a BaseContainerValidateEditorEventArgs.
 */
namespace DevExpress.XtraEditors.Controls {
    public delegate void BaseContainerValidateEditorEventHandler(object sender, BaseContainerValidateEditorEventArgs e);
}
