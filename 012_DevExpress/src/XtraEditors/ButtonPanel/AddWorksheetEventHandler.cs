/*
 * Declares a handler delegate that takes an object sender and a WorksheetEventArgs.
 */
namespace DevExpress.XtraEditors.ButtonPanel {
    public delegate void AddWorksheetEventHandler(object sender, WorksheetEventArgs args);
}
