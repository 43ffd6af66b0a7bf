/*
 * Declares the handler delegate that takes a sender and a DisplayOrientationChangingEventArgs.
 */
namespace DevExpress.XtraEditors.Camera {
    public delegate void DisplayOrientationChangingEventHandler(object sender, DisplayOrientationChangingEventArgs e);
}
