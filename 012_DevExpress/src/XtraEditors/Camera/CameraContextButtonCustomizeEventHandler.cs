/*
 * Declares the handler delegate that takes a sender and a CameraContextButtonCustomizeEventArgs.
 */
namespace DevExpress.XtraEditors.Camera {
    public delegate void CameraContextButtonCustomizeEventHandler(object sender, CameraContextButtonCustomizeEventArgs e);
}
