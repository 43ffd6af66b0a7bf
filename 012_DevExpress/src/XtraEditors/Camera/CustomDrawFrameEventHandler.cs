/*
 * Declares the handler delegate that takes a sender and a CustomDrawFrameEventArgs.
 */
namespace DevExpress.XtraEditors.Camera {
    public delegate void CustomDrawFrameEventHandler(object sender, CustomDrawFrameEventArgs e);
}
