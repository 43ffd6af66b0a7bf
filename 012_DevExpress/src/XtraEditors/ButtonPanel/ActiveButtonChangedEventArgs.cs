/*
 * Declares the handler delegate that takes an object sender and an ActiveButtonChangedEventArgs.
 */
using DevExpress.Utils;
namespace DevExpress.XtraEditors.ButtonPanel {
    public delegate void ActiveButtonChangedEventHandler(object sender, ActiveButtonChangedEventArgs args);
}
