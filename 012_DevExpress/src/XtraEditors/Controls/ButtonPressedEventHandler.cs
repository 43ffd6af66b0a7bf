/*
 * Declares the handler delegate that takes a sender and a ButtonPressedEventArgs.
 */
namespace DevExpress.XtraEditors.Controls {
    public delegate void ButtonPressedEventHandler(object sender, ButtonPressedEventArgs e);
}
