/*
 * Declares the handler delegate that takes a sender and a DisableCalendarDateEventArgs.
 */
namespace DevExpress.XtraEditors.Calendar {
    public delegate void DisableCalendarDateEventHandler(object sender, DisableCalendarDateEventArgs e);
}
