/*
 * Declares another handler delegate with the same sender and WorksheetEventArgs signature.
 */
namespace DevExpress.XtraEditors.ButtonPanel {
    public delegate void RenameWorksheetEventHandler(object sender, WorksheetEventArgs args);
}
