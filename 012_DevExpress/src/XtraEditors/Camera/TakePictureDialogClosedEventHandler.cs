/*
 * Declares the handler delegate that takes a sender and a TakePictureDialogClosedEventArgs.
 */
namespace DevExpress.XtraEditors.Camera {
    public delegate void TakePictureDialogClosedEventHandler(object sender, TakePictureDialogClosedEventArgs e);
}
