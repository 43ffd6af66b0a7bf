/*
 * Declares the handler delegate that takes a sender and a TakePictureDialogShowingEventArgs.
 */
namespace DevExpress.XtraEditors.Camera {
    public delegate void TakePictureDialogShowingEventHandler(object sender, TakePictureDialogShowingEventArgs e);
}
