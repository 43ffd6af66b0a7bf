/*
 * Declares a handler delegate with the WorksheetEventArgs signature that its sibling handlers also
 * use.
 */
namespace DevExpress.XtraEditors.ButtonPanel {
    public delegate void SelectedButtonEventHandler(object sender, WorksheetEventArgs args);
}
