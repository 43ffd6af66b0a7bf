/*
 * Declares the handler delegate that takes a sender and a CameraDeviceChangedEventArgs.
 */
namespace DevExpress.XtraEditors.Camera {
    public delegate void CameraDeviceChangedEventHandler(object sender, CameraDeviceChangedEventArgs e);
}
