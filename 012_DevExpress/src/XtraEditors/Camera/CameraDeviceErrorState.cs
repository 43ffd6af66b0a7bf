/*
 * Declares an internal enum with three camera device states: Normal, Lost and IsBusy.
 */
namespace DevExpress.XtraEditors.Camera {
    enum CameraDeviceErrorState {
        Normal, Lost, IsBusy
    }
}
